Public Class EditForm
    Inherits System.Windows.Forms.Form

    ' The chosen button: 1 edit, 2 delete, 0 back (also when the window is closed).
    Public SeleBut As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' Every way out passes here: the buttons close the dialog through their DialogResult.
    Private Sub EditForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Select Case DialogResult
            Case System.Windows.Forms.DialogResult.Yes : SeleBut = 1
            Case System.Windows.Forms.DialogResult.No : SeleBut = 2
            Case Else : SeleBut = 0
        End Select
        selT = DataGrid1.CurrentRowIndex
        ' An empty list has no current row (Mono's grid gives 0 for it).
        If BindingContext(DataGrid1.DataSource, DataGrid1.DataMember).Count = 0 Then selT = -1
    End Sub
End Class
