'**********************************************************************
'* Stand-in for the Pocket PC's soft input panel, a device that this  *
'* machine lacks. Setting Enabled is what the device does when the    *
'* user raises or lowers its soft keyboard.                           *
'**********************************************************************
Public Class InputPanel
    Private m_blnEnabled As Boolean = False

    Public Event EnabledChanged As EventHandler

    Public Property Enabled() As Boolean
        Get
            Return m_blnEnabled
        End Get
        Set(ByVal Value As Boolean)
            If Value <> m_blnEnabled Then
                m_blnEnabled = Value
                RaiseEvent EnabledChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    'the soft keyboard's 240 x 80 area at the bottom of the Pocket PC's form
    Public ReadOnly Property Bounds() As Rectangle
        Get
            Return New Rectangle(0, 188, 240, 80)
        End Get
    End Property
End Class
