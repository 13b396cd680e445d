''' <summary>
''' Checks saving and reloading texts, and mouse zoom and pan. A save through MenuItem3 and a load
''' through MenuItem2 into a new window must give identical DataTable3 and DataTable2 rows.
''' </summary>
Public Class ZobrazeniASouboryTest
    <Fact> Public Sub UlozeneTextySeNactouDoNovehoOkna()
        Dim f = Spustit()
        ZadatText(f, "AB", Sub() Texty.TextBox8.Text = "0,2")
        ZadatText(f, "CD", Sub()
                               Texty.ComboBox2.SelectedIndex = 2
                               Texty.TextBox12.Text = "50,5"
                           End Sub)
        Dim soubor = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() + ".tx")
        ' VybratSoubor types the temporary path into the save dialog and confirms it.
        SOdpovedmi(AddressOf f.MenuItem3.PerformClick, Sub(d) VybratSoubor(d, soubor))
        Dim g = Spustit()
        ' A second window loads the same file the same way; the file is deleted before the
        ' asserts.
        SOdpovedmi(AddressOf g.MenuItem2.PerformClick, Sub(d) VybratSoubor(d, soubor))
        File.Delete(soubor)
        Assert.Equal(f.DataTable3.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray),
                     g.DataTable3.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
        Assert.Equal(f.DataTable2.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray),
                     g.DataTable2.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
        Assert.Equal(2, g.DataTable3.Rows.Count)
    End Sub

    <Fact> Public Sub KoleckoZvetsujeAProstredniTlacitkoPosouva()
        Dim f = Spustit()
        Dim meritko = DspM, x = DspX, y = DspY
        ' One wheel step (delta 120) at (700,300) scales DspM by 0.97 and keeps the point under
        ' the cursor, so Label1 and Label2 map back to that pixel.
        Zavolat(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 700, 300, 120))
        Assert.Equal(0.97 * meritko, DspM)
        Assert.Equal(700, f.displayX(CDbl(f.Label1.Text)), 0)
        Assert.Equal(300, f.displayY(CDbl(f.Label2.Text)), 0)
        ' A middle-button move to (710,305) shifts DspX by +10 and DspY by −5.
        Zavolat(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Middle, 0, 710, 305, 0))
        Assert.Equal({x + 10, y - 5}, {DspX, DspY})
    End Sub
End Class
