''' <summary>
''' Exercises Form1's edit dialog through SOdpovedmi. Each action answers the next modal dialog in
''' turn: first the row choice in EditForm, then the text dialog or the confirmation box. Two texts
''' are entered first, so the tests can check which row is picked, what replaces it and how
''' DataTable2 is rebuilt.
''' </summary>
Public Class EditTest
    Private Function Texty_(ByVal f As Form1) As String()
        ' Texts in the order of the DTVtexty view, read from its "Text" column.
        Return f.DTVtexty.Cast(Of DataRowView).Select(Function(r) CStr(r("Text"))).ToArray()
    End Function

    Private Function SeDvemaTexty() As Form1
        Dim f = Spustit()
        ZadatText(f, "AB")
        ZadatText(f, "CD")
        Return f
    End Function

    <Fact> Public Sub EditaceDruhehoTextuJejZmeniAPrekresli()
        Dim f = SeDvemaTexty()
        Dim vyplneny As String = ""
        SOdpovedmi(Sub() f.Button2.PerformClick(),
                   Sub(e)
                       ' Row 1 is "CD"; Button1 chooses edit, and the text dialog that follows
                       ' must come filled with that row's text.
                       Edit.DataGrid1.CurrentRowIndex = 1
                       Edit.Button1.PerformClick()
                   End Sub,
                   Sub(t)
                       vyplneny = Texty.TextBox1.Text
                       Texty.TextBox1.Text = "XY"
                       Texty.Button1.PerformClick()
                   End Sub)
        Assert.Equal("CD", vyplneny)
        Assert.Equal({"AB", "XY"}, Texty_(f))
        ' Each text gives three header rows plus one row per font path row of its characters, so
        ' two texts give 6 plus the rows of A, B, X and Y.
        Assert.Equal(6 + RadkuZnaku(f, "A"c) + RadkuZnaku(f, "B"c) + RadkuZnaku(f, "X"c) + RadkuZnaku(f, "Y"c), f.DataTable2.Rows.Count)
    End Sub

    <Fact> Public Sub SmazaniPoPotvrzeni()
        Dim f = SeDvemaTexty()
        Dim otazka As String = ""
        SOdpovedmi(Sub() f.MenuItem14.PerformClick(),
                   Sub(e)
                       Edit.DataGrid1.CurrentRowIndex = 0
                       Edit.Button2.PerformClick()
                   End Sub,
                   Sub(m)
                       otazka = TextZpravy(m)
                       m.DialogResult = DialogResult.Yes
                   End Sub)
        Assert.Equal("Skutečně chcete smazat text: AB?", otazka)
        Assert.Equal({"CD"}, Texty_(f))
        ' Only CD's three headers and its characters' rows remain, so the drawing was rebuilt
        ' without AB.
        Assert.Equal(3 + RadkuZnaku(f, "C"c) + RadkuZnaku(f, "D"c), f.DataTable2.Rows.Count)
    End Sub

    <Fact> Public Sub BezVybranehoTextuSeNicNezmeni()
        Dim f = Spustit()
        For Each tlacitko In {Edit.Button1, Edit.Button2}
            ' The third action never runs, because no further dialog opens after EditForm on an
            ' empty list; hence the count of 1.
            Dim dialogu = SOdpovedmi(Sub() f.Button2.PerformClick(), Sub(e) tlacitko.PerformClick(), Sub(dalsi) dalsi.Close())
            ' EditForm's closing handler sets -1 when the grid's list is empty.
            Assert.Equal(-1, selT)
            Assert.Equal(1, dialogu)
            Assert.Equal(0, f.DataTable3.Rows.Count)
        Next
    End Sub
End Class
