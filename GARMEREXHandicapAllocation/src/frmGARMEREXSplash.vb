''' <summary>
''' Borderless, centred and kept out of the taskbar; the title shows the designer text until Title
''' is set.
''' </summary>
Friend Class frmGARMEREXSplash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            lblTitle.Text = Value
        End Set
    End Property

    Public WriteOnly Property Message() As String
        Set(ByVal Value As String)
            lblMessage.Text = Value
        End Set
    End Property

End Class
