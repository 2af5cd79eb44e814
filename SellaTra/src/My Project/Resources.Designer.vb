' Stands in for the project's resources (Resources.resx is not in src): the images the forms name, as blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private ReadOnly m_bmpCommLightOff1 As New Bitmap(16, 16)
        Private ReadOnly m_bmpCommLightOn1 As New Bitmap(16, 16)
        Private ReadOnly m_bmpCustomize As New Bitmap(32, 32)
        Private ReadOnly m_bmpPSM_750A2 As New Bitmap(296, 244)
        Private ReadOnly m_bmpVista_ie_icon As New Bitmap(16, 16)

        Friend ReadOnly Property CommLightOff1() As Bitmap
            Get
                Return m_bmpCommLightOff1
            End Get
        End Property

        Friend ReadOnly Property CommLightOn1() As Bitmap
            Get
                Return m_bmpCommLightOn1
            End Get
        End Property

        Friend ReadOnly Property Customize() As Bitmap
            Get
                Return m_bmpCustomize
            End Get
        End Property

        Friend ReadOnly Property PSM_750A2() As Bitmap
            Get
                Return m_bmpPSM_750A2
            End Get
        End Property

        Friend ReadOnly Property vista_ie_icon() As Bitmap
            Get
                Return m_bmpVista_ie_icon
            End Get
        End Property

    End Module

End Namespace
