''' <summary>
''' Dialog for a text's parameters. OK accepts only when every number box passes testujDbl; it then
''' sets selectbutton to 1 and closes through DialogResult OK. Any other way out leaves selectbutton
''' at 0 when the form closes.
''' </summary>
Public Class TextForm
    Inherits System.Windows.Forms.Form

    ' 1 after OK; Cancel or closing the window leaves 0, and Form1 then changes nothing.
    Public selectbutton As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' AndAlso stops at the first box that fails, so only that one is reported (the test sees
        ' "Chyba zadání čísla: výška písma") and DialogResult stays unset, which keeps the dialog
        ' open.
        If testujDbl(TextBox4.Text, "výška písma", True) AndAlso testujDbl(TextBox11.Text, "šířka", True) _
            AndAlso testujDbl(TextBox10.Text, "sklon", False) AndAlso testujDbl(TextBox2.Text, "X", False) _
            AndAlso testujDbl(TextBox3.Text, "Y", False) AndAlso testujDbl(TextBox12.Text, "úhel natočení / poloměr", False) _
            AndAlso testujDbl(TextBox13.Text, "počáteční úhel", False) AndAlso testujDbl(TextBox15.Text, "délka textu", True) _
            AndAlso testujDbl(TextBox6.Text, "výška odjezdu", False) AndAlso testujDbl(TextBox5.Text, "nájezd", False) _
            AndAlso testujDbl(TextBox7.Text, "začátek Z", False) AndAlso testujDbl(TextBox8.Text, "hloubka", False) _
            AndAlso testujDbl(TextBox9.Text, "posuv", True) AndAlso testujDbl(TextBox14.Text, "počet opakování", True) Then
            selectbutton = 1
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Closing without OK forces 0, so Cancel or the close box can never leave a stale 1.
    ''' </summary>
    Private Sub TextForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not DialogResult = System.Windows.Forms.DialogResult.OK Then selectbutton = 0
    End Sub
End Class
