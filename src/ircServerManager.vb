Imports System.Drawing.Drawing2D
Partial Public Class ircServerManager

    Public Sub New()
        ' Form base setup runs before InitializeComponent applies size, icon and title.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub ircServerManager_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Globals.uircServerManager = False
    End Sub

End Class
