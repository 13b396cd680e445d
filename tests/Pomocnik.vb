' The tests share Module1's dialogs and run on one thread, as the program does.
<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

Module Pomocnik
    ' Runs volani and answers the modal dialogs that it opens, in turn: each action gets the next
    ' modal form that opens after the call starts, from a timer that runs in that dialog's message
    ' loop. Returns how many dialogs were answered.
    Public Function SOdpovedmi(ByVal volani As Action, ByVal ParamArray akce() As Action(Of Form)) As Integer
        Dim hotove As New List(Of Form)
        Dim drivejsi = Application.OpenForms.Cast(Of Form).ToList()
        Dim casovac As New Timer With {.Interval = 50}
        AddHandler casovac.Tick, Sub()
                                     If hotove.Count = akce.Length Then Exit Sub
                                     For Each okno As Form In Application.OpenForms
                                         If okno.Modal AndAlso okno.Visible AndAlso Not hotove.Contains(okno) AndAlso Not drivejsi.Contains(okno) Then
                                             hotove.Add(okno)
                                             akce(hotove.Count - 1)(okno)
                                             Exit For
                                         End If
                                     Next
                                 End Sub
        casovac.Start()
        Try
            volani()
        Finally
            casovac.Stop()
        End Try
        Return hotove.Count
    End Function

    ' A Form1 started as the program starts it, in the folder that holds fonty.fff; the test
    ' closes its About box.
    Public Function Spustit() As Form1
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim f As New Form1
        SOdpovedmi(AddressOf f.Show, Sub(okno) okno.Close())
        Return f
    End Function

    ' Enters a text through the button "Zadat nový text": the dialog gets plain values, then
    ' those that uprav sets, then OK.
    Public Sub ZadatText(ByVal f As Form1, ByVal text As String, Optional ByVal uprav As Action = Nothing)
        SOdpovedmi(Sub() f.Button1.PerformClick(),
                   Sub(okno)
                       Texty.TextBox1.Text = text
                       Texty.ComboBox2.SelectedIndex = 0 : Texty.ComboBox3.SelectedIndex = 0
                       Texty.TextBox4.Text = "10" : Texty.TextBox11.Text = "1" : Texty.TextBox10.Text = "0"
                       Texty.TextBox2.Text = "0" : Texty.TextBox3.Text = "0" : Texty.TextBox12.Text = "0"
                       Texty.TextBox13.Text = "90" : Texty.CheckBox1.Checked = False : Texty.TextBox15.Text = "0"
                       Texty.TextBox6.Text = "20" : Texty.TextBox5.Text = "2" : Texty.TextBox7.Text = "0"
                       Texty.TextBox8.Text = "1" : Texty.TextBox9.Text = "100" : Texty.TextBox14.Text = "0"
                       If uprav IsNot Nothing Then uprav()
                       Texty.Button1.PerformClick()
                   End Sub)
    End Sub

    ' Types the path into a file dialog's name box and confirms it.
    Public Sub VybratSoubor(ByVal okno As Control, ByVal cesta As String)
        For Each c As Control In okno.Controls
            If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = cesta
            VybratSoubor(c, cesta)
        Next
        If TypeOf okno Is Form Then CType(okno, Form).AcceptButton.PerformClick()
    End Sub

    ' The text of a MsgBox; Mono's message box keeps it in this field.
    Public Function TextZpravy(ByVal okno As Form) As String
        Return okno.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(okno)
    End Function

    ' Calls one of Form1's non-public members (its private subs, or a protected On… handler).
    Public Function Zavolat(ByVal f As Form, ByVal jmeno As String, ByVal ParamArray argumenty() As Object) As Object
        Return f.GetType().GetMethod(jmeno, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, argumenty)
    End Function

    ' How many path rows the font gives the character.
    Public Function RadkuZnaku(ByVal f As Form1, ByVal znak As Char) As Integer
        Return f.DataTable1.Select("ASC=" & Asc(znak)).Length
    End Function
End Module
