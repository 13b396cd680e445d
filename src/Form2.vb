Public Class Form2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' Module1 creates this form before it sets verse and uziv, so the labels are filled on Load.
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "NCpopis ver. " + verse
        Label2.Text = "Licence: " + uziv
    End Sub
End Class
