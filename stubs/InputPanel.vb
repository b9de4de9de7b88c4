' Stand-in for the Pocket PC host: Microsoft.WindowsCE.Forms.InputPanel, the device's on-screen
' keyboard, which does not exist on the desktop. It keeps its Enabled state and shows nothing.
Namespace Global.Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Private m_Enabled As Boolean

        Property Enabled() As Boolean
            Get
                Enabled = m_Enabled
            End Get
            Set(ByVal Value As Boolean)
                m_Enabled = Value
            End Set
        End Property
    End Class
End Namespace
