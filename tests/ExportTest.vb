' The exporters sit behind the licence check, so the tests call them directly.
Public Class ExportTest
    ' A form with a text cut three times, then one cut once, and the export's lines, written in a
    ' scratch folder; the Notepad stand-in on PATH shows the file.
    Private Function Exportovat(ByVal exporter As String, ByVal pripona As String) As String()
        Dim f = Spustit()
        ZadatText(f, "AB", Sub()
                               Texty.TextBox8.Text = "0,5"
                               Texty.TextBox7.Text = "0,1"
                               Texty.TextBox14.Text = "3"
                           End Sub)
        ZadatText(f, "C", Sub() Texty.TextBox8.Text = "0,25")
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Zavolat(f, exporter, "pismo")
        Return File.ReadAllLines("pismo" + pripona)
    End Function

    <Fact> Public Sub HeidenhainOpakujeHloubkuPodleQ1()
        Dim r = Exportovat("Heidenhain", ".h")
        Assert.Equal("0  BEGIN PGM PISMO MM", r(0))
        Assert.Equal({"20 FN0: Q1 = 0.1", "30 LBL1", "40 FN1: Q1 =Q1 +-0.5", "50 L Z20.0 FMAX", "60 L X0.000 Y0.000 FMAX", "70 L Z2.1 FMAX", "80 L Z Q1 F100"},
                     r.Skip(3).Take(7))
        Dim volani = Array.FindIndex(r, Function(s) s.EndsWith(" CALL LBL1 REP 3/3"))
        ' The call follows the first text's cuts; the second text, without repeats, cuts at its depth.
        Assert.Equal(" L Z20.0 FMAX", r(volani + 1).Substring(r(volani + 1).IndexOf(" ")))
        Assert.Contains(r.Skip(volani), Function(s) s.EndsWith(" L Z-0.3 F100"))
        Assert.DoesNotContain(r.Skip(volani + 1), Function(s) s.Contains("Q1") Or s.Contains("LBL"))
        Assert.Matches("^\d+ END PGM PISMO MM$", r.Last())
        ' Blocks are numbered in steps of 10 after the three header blocks.
        For i = 3 To r.Length - 1
            Assert.StartsWith(CStr(10 * i - 10) + " ", r(i))
        Next
        Assert.DoesNotContain(r, Function(s) s.Contains(","))
    End Sub

    <Fact> Public Sub IsoKodMaHlavickuAKonec()
        Dim r = Exportovat("ISOkod", ".ncc")
        Assert.Equal({"%", "PISMO", "N20 G0 Z20.0", "N30 G0 X0.000 Y0.000", "N40 G0 Z2.1", "N50 G1 Z-0.4 F100"}, r.Take(6))
        Assert.Matches("^N\d+ M30$", r(r.Length - 2))
        Assert.Equal("%", r.Last())
        Assert.DoesNotContain(r, Function(s) s.Contains(","))
    End Sub

    <Fact> Public Sub ImportFontuVytvoriDodanySoubor()
        Dim dodany = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fonty.fff")
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fonty.csv"), "fonty.csv")
        Dim f As New Form1
        f.ImportFonts()
        Assert.Equal(File.ReadAllBytes(dodany), File.ReadAllBytes("fonty.fff"))
    End Sub
End Class
