Namespace My.Resources

    ' The pictures in Resources.resx, each a blank placeholder under src/Resources.
    <HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("QuasaZo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Pause() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pause"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PauseDisabled() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PauseDisabled"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_Stop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StopDisabled() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StopDisabled"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_9"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_10"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_11"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_12() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_12"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_13() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_13"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_14() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_14"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_15() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_15"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_17() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_17"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_18() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_18"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_19() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_19"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_20"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Viseme_21() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Viseme_21"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property POWER___RESTART() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("POWER___RESTART"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property speak_icon__1_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("speak_icon__1_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Wave() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Wave"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Text() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Text"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property XML() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("XML"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Background___Text_to_Speech3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Background___Text_to_Speech3"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
