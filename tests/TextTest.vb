''' <summary>
''' Tests text entry and the geometry behind it, each on a fresh Form1 from Spustit. A text entered
''' through the dialog adds one DataTable3 row. In DataTable2 it adds three header rows, G 101 to
''' 103, and then the path rows of each character. The other tests call OutChar, TextCLoblouk,
''' DelkaTextu and the module helpers directly to check slant, mirroring, arc layout, intersections
''' and offsets.
''' </summary>
Public Class TextTest
    <Fact> Public Sub ZadanyTextDaRadekHlavickuAZnaky()
        Dim f = Spustit()
        ZadatText(f, "AB", Sub()
                               Texty.TextBox8.Text = "1,5"
                               Texty.TextBox14.Text = "3"
                           End Sub)
        Dim t = f.DataTable3.Rows(0)
        ' pv comes from TextBox4 (10), TE4 from TextBox8 ("1,5" read with a decimal comma as 1.5),
        ' and TE6 from TextBox14 (3).
        Assert.Equal({"AB", 10.0, 1.5, 3}, {t("Text"), t("pv"), t("TE4"), t("TE6")})
        Dim d = f.DataTable2
        Dim nA = RadkuZnaku(f, "A"c)
        Assert.Equal(3 + nA + RadkuZnaku(f, "B"c), d.Rows.Count)
        ' Header 101 carries TextBox6 (20) in X and TextBox5 (2) in Y.
        Assert.Equal({101, 20.0, 2.0}, {d.Rows(0)("G"), d.Rows(0)("X"), d.Rows(0)("Y")})
        ' Header 102 carries TextBox7 (0) and TextBox8 (1.5).
        Assert.Equal({102, 0.0, 1.5}, {d.Rows(1)("G"), d.Rows(1)("X"), d.Rows(1)("Y")})
        ' Header 103 carries TextBox9 (100) and TextBox14 (3 repeats).
        Assert.Equal({103, 100.0, 3.0}, {d.Rows(2)("G"), d.Rows(2)("X"), d.Rows(2)("Y")})
        ' A starts at its left baseline point, its apex is at half its width and one height up;
        ' B starts one advance of A (5/8 of the height) and one gap (0.333 of it) further on.
        Assert.Equal({0, 0.0, 0.0}, {d.Rows(3)("G"), d.Rows(3)("X"), d.Rows(3)("Y")})
        Assert.Equal({1, 3.125, 10.0}, {d.Rows(4)("G"), d.Rows(4)("X"), d.Rows(4)("Y")})
        Assert.Equal(0, d.Rows(3 + nA)("G"))
        ' At height 10 and width 1 that is 6.25 + 3.33, compared to 9 decimals.
        Assert.Equal(6.25 + 3.33, d.Rows(3 + nA)("X"), 9)
    End Sub

    <Fact> Public Sub SpatneCisloUkazeZpravuADialogZustaneOtevreny()
        Dim f = Spustit()
        Dim zprava As String = ""
        Dim otevreny As Boolean
        SOdpovedmi(Sub() f.Button1.PerformClick(),
                   Sub(t)
                       Texty.TextBox1.Text = "AB"
                       Dim vyska = Texty.TextBox4.Text
                       Texty.TextBox4.Text = "abc"
                       ' A nested SOdpovedmi answers the message box opened by the failed OK while
                       ' the text dialog is still modal.
                       SOdpovedmi(AddressOf Texty.Button1.PerformClick, Sub(m)
                                                                            zprava = TextZpravy(m)
                                                                            m.Close()
                                                                        End Sub)
                       ' Mono keeps the closed message box owned by Texty; its finalizer would
                       ' reach Texty's freed fonts when the runner unloads the tests.
                       For Each m In Texty.OwnedForms : m.Dispose() : Next
                       ' Read before Cancel: the failed OK must not have closed the dialog.
                       otevreny = Texty.Visible
                       Texty.TextBox4.Text = vyska
                       Texty.Button2.PerformClick()
                   End Sub)
        Assert.Equal("Chyba zadání čísla: výška písma", zprava)
        Assert.True(otevreny)
        Assert.Equal(0, f.DataTable3.Rows.Count)
        ' Cancel goes through FormClosing without OK, so the value stays 0.
        Assert.Equal(0, Texty.selectbutton)
    End Sub

    <Fact> Public Sub CilovaDelkaUrciSirkuRovnehoTextuIOblouku()
        Dim f = Spustit()
        ZadatText(f, "AB", Sub()
                               Texty.CheckBox1.Checked = True
                               Texty.TextBox15.Text = "50"
                           End Sub)
        ZadatText(f, "AB", Sub()
                               Texty.ComboBox2.SelectedIndex = 1
                               Texty.TextBox12.Text = "100"
                               Texty.CheckBox1.Checked = True
                               Texty.TextBox15.Text = "90"
                           End Sub)
        ' With CheckBox1 set, TextBox15 is a target length, and the width pw stored for the
        ' straight text makes "AB" span exactly 50.
        Assert.Equal(50, f.DelkaTextu("AB", 1, 10, f.DataTable3.Rows(0)("pw"), 0), 9)
        ' On the arc of radius 100 the value 90 gives π·100/2, the length of a 90° arc, about
        ' 157.08.
        Assert.Equal(Math.PI * 100 / 2, f.DelkaTextu("AB", 1, 10, f.DataTable3.Rows(1)("pw"), 0), 9)
    End Sub

    <Fact> Public Sub ZnakSklonAZrcadleni()
        Dim f = Spustit()
        ' "|" runs from 8.5/8 of the height above the baseline to 1.5/8 below it, 0.625 from the left.
        Dim body = Function(sklon As Double, zrcadlo As Double)
                       ' Cleared so that rows 0 and 1 are the first two path rows of this one
                       ' character.
                       f.DataTable2.Clear()
                       Zavolat(f, "OutChar", Asc("|"c), 1, 100.0, 200.0, 10.0, 1.0, 0.0, DEGtoRAD(sklon), zrcadlo, 0.0, False)
                       Return {f.DataTable2.Rows(0)("X"), f.DataTable2.Rows(0)("Y"), f.DataTable2.Rows(1)("X"), f.DataTable2.Rows(1)("Y")}
                   End Function
        ' Origin (100,200) at height 10 gives x = 100.625, top y = 200 + 10.625 and bottom y = 200
        ' − 1.875.
        Assert.Equal({100.625, 210.625, 100.625, 198.125}, body(0, 0))
        Dim sklonene = body(45, 0)
        ' A 45° slant shifts x by the height above the baseline: 100.625 + 10.625 = 111.25 at the
        ' top and 100.625 − 1.875 = 98.75 at the bottom.
        Assert.Equal({111.25, 210.625, 98.75, 198.125}, sklonene.Select(Function(v) Math.Round(v, 9)))
        Dim zpet = body(-45, 0)
        ' At −45° the shift reverses: 100.625 − 10.625 = 90 and 100.625 + 1.875 = 102.5.
        Assert.Equal({90.0, 210.625, 102.5, 198.125}, zpet.Select(Function(v) Math.Round(v, 9)))
        ' Mirror 1 flips y about the baseline: 200 − 10.625 = 189.375 and 200 + 1.875 = 201.875.
        Assert.Equal({100.625, 189.375, 100.625, 201.875}, body(0, 1))
        ' Mirror 2 flips x about the origin: 100 − 0.625 = 99.375.
        Assert.Equal({99.375, 210.625, 99.375, 198.125}, body(0, 2))
    End Sub

    <Fact> Public Sub TextNaObloukuZacinaKazdyZnakNaKruznici()
        Dim f = Spustit()
        Dim nA = RadkuZnaku(f, "A"c)
        For Each vnejsi In {True, False}
            f.DataTable2.Clear()
            ' Centre (10,20), radius 100 and start angle 90, once outside the circle and once
            ' inside it.
            f.TextCLoblouk("AAA", 1, 10, 20, 10, 1, 0, 0, 0, 100, 90, vnejsi)
            Dim uhly As New List(Of Double)
            For i = 0 To 2
                ' Each A adds nA rows, so row i·nA is the first point of the i-th character.
                Dim r = f.DataTable2.Rows(i * nA)
                ' Every character's first point lies on the circle of radius 100 around (10,20).
                Assert.Equal(100, Math.Sqrt((r("X") - 10) ^ 2 + (r("Y") - 20) ^ 2), 9)
                uhly.Add(RADtoDEG(uhelX(10, 20, r("X"), r("Y"))))
            Next
            ' The first character starts at the given 90°.
            Assert.Equal(90, uhly(0), 9)
            ' Outside the circle the text runs clockwise, inside it anticlockwise.
            If vnejsi Then Assert.True(uhly(2) < uhly(1) And uhly(1) < 90) Else Assert.True(uhly(2) > uhly(1) And uhly(1) > 90)
        Next
    End Sub

    <Fact> Public Sub GeometrieModulu()
        Dim x As Double = 1, y As Double = 0
        ' Rotating (1,0) by π/2 about the origin gives (0,1); rounding drops the float error.
        RotaceBodu(0, 0, Math.PI / 2, x, y)
        Assert.Equal({0.0, 1.0}, {Math.Round(x, 12), Math.Round(y, 12)})

        Dim x1, y1, x2, y2 As Double
        Dim kolik As Byte
        ' The line y = 1 meets the circle with centre (1,1) and radius 5 at x = 1 ± 5, so there
        ' are 2 points: (6,1) and (−4,1).
        IntLinArc(-10, 1, 10, 1, 1, 1, 5, x1, y1, x2, y2, kolik)
        Assert.Equal({2, 6.0, 1.0, -4.0, 1.0}, {kolik, x1, y1, x2, y2})
        ' y = 5 touches the circle of radius 5 about the origin only at (0,5), so there is 1
        ' point.
        IntLinArc(-10, 5, 10, 5, 0, 0, 5, x1, y1, x2, y2, kolik)
        Assert.Equal({1, 0.0, 5.0}, {kolik, Math.Round(x1, 9), y1})
        ' y = 6 misses that circle, so there are 0 points.
        IntLinArc(-10, 6, 10, 6, 0, 0, 5, x1, y1, x2, y2, kolik)
        Assert.Equal(0, kolik)

        ' Direction angles from (1,1), measured from the X axis in degrees 0 to 360; identical
        ' points give 0.
        Assert.Equal({45.0, 135.0, 225.0, 315.0, 90.0, 0.0},
                     {RADtoDEG(uhelX(1, 1, 2, 2)), RADtoDEG(uhelX(1, 1, 0, 2)), RADtoDEG(uhelX(1, 1, 0, 0)),
                      RADtoDEG(uhelX(1, 1, 2, 0)), RADtoDEG(uhelX(1, 1, 1, 3)), uhelX(1, 1, 1, 1)}.Select(Function(v) Math.Round(v, 9)))

        Dim svisla As New Record With {.X = 3, .Y = 7, .r = 90}
        Dim sikma As New Record With {.X = 0, .Y = 0, .r = 225}
        ' The vertical line through (3,7) and the 225° line through the origin (y = x) meet at
        ' (3,3).
        Int7_7(svisla, sikma, x1, y1, kolik)
        Assert.Equal({1, 3.0, 3.0}, {kolik, x1, Math.Round(y1, 9)})

        For Each strana In {2, -2}
            ' The sign of strana picks the side: the segment (0,0)–(10,0) moves to y = 2 or y =
            ' −2.
            offsetline(0, 0, 10, 0, x1, y1, x2, y2, strana)
            Assert.Equal({0.0, strana, 10.0, strana}, {x1, y1, x2, y2}.Select(Function(v) Math.Round(v, 9)))
        Next
    End Sub
End Class
