''' <summary>
''' Loads stroke-font glyph points into DataTable1 and turns each text entry in DataTable3 into path
''' rows in DataTable2. It draws the rows seen through DTVdrahy straight onto the form and writes
''' them out as NC programs in two formats. Text entries are entered or changed through the Texty
''' and Edit dialogs: ZpracovatTextForm stores the fields into a row, and generujCLdata then clears
''' DataTable2 and rebuilds it from every row in DTVtexty. Each path row carries a G code: 0 and 1
''' are moves and cuts, 2 and 3 are arcs that only regen draws, and 101 to 103 are per-text header
''' rows that carry heights, depth, feed and repeat count into the exporters. The view transform
''' lives in DspX, DspY and DspM, which the mouse handlers change before calling regen.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Windows Forms, and common dialogs such as OpenFileDialog and SaveFileDialog in particular,
    ''' need a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    ''' <summary>
    ''' Pens shared by the drawing helpers; regen draws the axes with white and every path segment
    ''' and arc with green.
    ''' </summary>
    Dim red As New Pen(Color.Red, 2)
    Dim green As New Pen(Color.Green, 2)
    Dim blue As New Pen(Color.Blue, 1)
    Dim white As New Pen(Color.White, 2)
    Dim black As New Pen(Color.Black, 2)
    Dim yellow As New Pen(Color.Yellow, 2)
    Dim pozadi As New Pen(DefaultBackColor, 2)



    ''' <summary>
    ''' The order of steps matters: the fonts must be in DataTable1 before any text can be turned
    ''' into paths, and the view origin must be set before the first regen.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = " NCpopis ver." + verse + " -  www.vendor.example "

        f2.ShowDialog()
        nactiFonty()
        ' The combo boxes are given a selection before Texty is first shown, because
        ' ZpracovatTextForm stores CByte(SelectedIndex) for ComboBox2 and ComboBox3, and an index
        ' of -1 would make CByte throw.
        Texty.ComboBox1.SelectedIndex = 0
        Texty.ComboBox2.SelectedIndex = 0
        Texty.ComboBox3.SelectedIndex = 0
        ' Places real (0,0) at the middle of the size: with a width of 800 and a height of 600,
        ' DspX = 400 and DspY = -300, so displayY(0) = -(0 - 300) = 300.
        DspX = f1.Size.Width / 2
        DspY = -f1.Size.Height / 2
        DspM = 1

        ' When abcde is False, the title gains uziv, MenuItem12 and MenuItem13 (the two export
        ' commands) are enabled, MenuItem11 is shown and MenuItem17 is hidden. Otherwise the
        ' visibility of 11 and 17 is swapped and the Enabled state of the exporters is not touched
        ' here.
        If (abcde = False) Then
            Me.Text = Me.Text + " - Licence : " + uziv
            MenuItem12.Enabled = True
            MenuItem13.Enabled = True
            MenuItem11.Visible = True
            MenuItem17.Visible = False
        Else
            MenuItem17.Visible = True
            MenuItem11.Visible = False

        End If

        regen()

    End Sub

    ''' <summary>
    ''' Reads fonty.fff as a flat run of 5-byte records, one DataTable1 row per glyph point, in the
    ''' same column order that ImportFonts writes.
    ''' </summary>
    Public Sub nactiFonty()
        Dim cyk As Integer = 0
        ProgressBar1.Visible = True
        ' The record counter drives the bar directly, so the file can hold at most 55000 records;
        ' a higher count pushes Value past Maximum, which throws inside the Try and ends in the
        ' Catch.
        ProgressBar1.Maximum = 55000
        Try
            FileOpen(2, "fonty.fff", OpenMode.Binary)
            Dim rd As Byte
            Do Until EOF(2)
                cyk = cyk + 1
                ProgressBar1.Value = cyk
                ' Each record is Font, ASC, G, X and Y, read one byte each, so every value lies in
                ' 0..255.
                Dim radek As DataRow = DataTable1.NewRow
                FileGet(2, rd) : radek("Font") = rd
                FileGet(2, rd) : radek("ASC") = rd
                FileGet(2, rd) : radek("G") = rd
                FileGet(2, rd) : radek("X") = rd
                FileGet(2, rd) : radek("Y") = rd
                DataTable1.Rows.Add(radek)
            Loop
            FileClose(2)
        Catch
            MsgBox("Problém s načtením souboru textových fontů")
            End
        End Try
        ProgressBar1.Visible = False
    End Sub


    ''' <summary>
    ''' Appends the tab-separated five-integer lines of fonty.csv to DataTable1, then writes every
    ''' row of DataTable1 to fonty.fff, including any rows already loaded by nactiFonty.
    ''' </summary>
    Public Sub ImportFonts()
        Dim radek As DataRow
        Dim retez2 As String
        Dim rozdelenyRadek() As String
        FileOpen(1, "fonty.csv", OpenMode.Input)
        Do Until EOF(1)
            retez2 = LineInput(1)
            rozdelenyRadek = retez2.Split(vbTab)
            radek = DataTable1.NewRow
            radek("Font") = CInt(rozdelenyRadek(0))
            radek("ASC") = CInt(rozdelenyRadek(1))
            radek("G") = CInt(rozdelenyRadek(2))
            radek("X") = CInt(rozdelenyRadek(3))
            radek("Y") = CInt(rozdelenyRadek(4))
            DataTable1.Rows.Add(radek)
        Loop
        FileClose(1)

        ' CByte throws for any value outside 0..255, so the CSV values must fit the one-byte
        ' fields that nactiFonty reads back.
        FileOpen(2, "fonty.fff", OpenMode.Binary)

        For Each radek In DataTable1.Rows
            FilePut(2, CByte(radek("Font")))
            FilePut(2, CByte(radek("ASC")))
            FilePut(2, CByte(radek("G")))
            FilePut(2, CByte(radek("X")))
            FilePut(2, CByte(radek("Y")))
        Next

        FileClose(2)
    End Sub
    ''' <summary>
    ''' Replaces DataTable3 with the contents of a .tx file written by UlozTexty, then rebuilds the
    ''' paths from it.
    ''' </summary>
    Private Sub NactiTexty()
        Dim s As String
        Dim radek As DataRow
        Dim cyk As Integer = 0
        Dim PolRet() As String
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Filter = "NC texty (*.tx)|*.tx"
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            FileOpen(3, OpenFileDialog1.FileName, OpenMode.Input)
            ' The table is cleared only after the user confirms a file; cancelling leaves the
            ' current texts untouched.
            DataTable3.Clear()
            Do Until EOF(3)
                s = LineInput(3)
                PolRet = s.Split(vbTab)
                radek = DataTable3.NewRow
                ' UlozTexty writes a tab after every field, so each line splits into one more part
                ' than there are columns, and the last part is empty. With 3 columns, "a\tb\tc\t"
                ' gives 4 parts, and the loop copies parts 0..2.
                For cyk = 0 To PolRet.Length - 2
                    radek(cyk) = PolRet(cyk)
                Next
                DataTable3.Rows.Add(radek)
            Loop
            FileClose(3)
            generujCLdata()
        End If
        ' regen runs even on cancel, because the dialog has just covered part of the drawing.
        regen()
    End Sub

    ''' <summary>
    ''' Rebuilds DataTable2 from scratch: for every text in DTVtexty it first adds three header
    ''' rows, then the text's own contour rows, which OutChar appends through TextCL or
    ''' TextCLoblouk.
    ''' </summary>
    Private Sub generujCLdata()
        Dim rw As DataRow
        Dim RR As DataRow
        Dim cyk As Integer
        DataTable2.Clear()
        For cyk = 0 To DTVtexty.Count - 1
            RR = DTVtexty(cyk).Row
            rw = DataTable2.NewRow
            ' Header rows feed the exporters. In G 101, X becomes velX (the retract height) and Y
            ' becomes velY (the rapid clearance above the top). In G 102, X becomes dCu (the top
            ' Z) and Y becomes dK (the depth). In G 103, X becomes the feed and Y the repeat
            ' count.
            rw("G") = 101
            rw("X") = RR("TE1")
            rw("Y") = RR("TE2")
            DataTable2.Rows.Add(rw)
            rw = DataTable2.NewRow
            rw("G") = 102
            rw("X") = RR("TE3")
            rw("Y") = RR("TE4")
            DataTable2.Rows.Add(rw)
            rw = DataTable2.NewRow
            rw("G") = 103
            rw("X") = RR("TE5")
            rw("Y") = RR("TE6")
            DataTable2.Rows.Add(rw)
            ' poS 0 lays the text along a straight line, 1 along the outside of an arc and 2 along
            ' its inside. Column names are looked up case-insensitively, so "pou1" and "poU1" read
            ' the same value.
            Select Case RR("poS")
                Case 0 :
                    TextCL(RR("text"), RR("ps"), RR("poX"), RR("poY"), RR("pv"), RR("pw"), RR("pou1"), RR("pz"), RR("pm"))
                Case 1 :
                    TextCLoblouk(RR("text"), RR("ps"), RR("poX"), RR("poY"), RR("pv"), RR("pw"), RR("pou1"), RR("pz"), RR("pm"), RR("poU1"), RR("poU2"), True)
                Case 2 :
                    TextCLoblouk(RR("text"), RR("ps"), RR("poX"), RR("poY"), RR("pv"), RR("pw"), RR("pou1"), RR("pz"), RR("pm"), RR("poU1"), RR("poU2"), False)
            End Select
        Next cyk
    End Sub
    ''' <summary>
    ''' Writes each DataTable3 row as one line, with every field followed by a tab; NactiTexty
    ''' relies on that trailing tab.
    ''' </summary>
    Private Sub UlozTexty()
        Dim filen As String = ""
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.Filter = "NC texty (*.tx)|*.tx"
        Dim radek As DataRow
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            filen = SaveFileDialog1.FileName()
            If (Not (filen = "")) Then
                FileOpen(3, filen, OpenMode.Output)
                Dim cyk As Integer = 0
                For Each radek In DataTable3.Rows
                    For cyk = 0 To DataTable3.Columns.Count - 1
                        Print(3, radek(cyk))
                        Print(3, vbTab)
                    Next
                    PrintLine(3)
                Next
                FileClose(3)
            End If
        End If
        regen()
    End Sub

    ''' <summary>
    ''' Drawing is not retained anywhere, so clearing the client area to silver is the first step of
    ''' every regen.
    ''' </summary>
    Public Sub clear()
        Dim gr As System.Drawing.Graphics = CreateGraphics()
        gr.Clear(Color.Silver)
        gr.Dispose()
    End Sub

    ''' <summary>
    ''' Maps a real X to a pixel column: with DspM = 2 and DspX = 400, realX = 50 gives 500.
    ''' </summary>
    Function displayX(ByVal realX As Double) As Double
        displayX = realX * DspM + DspX
    End Function

    ''' <summary>
    ''' Screen Y grows downward, hence the negation: with DspM = 1 and DspY = -300, realY = 100
    ''' gives -(100 - 300) = 200, which is above the centre row 300.
    ''' </summary>
    Function displayY(ByVal realY As Double) As Double
        displayY = -(realY * DspM + DspY)
    End Function
    ''' <summary>
    ''' A new Graphics is created and disposed for every segment, so nothing persists beyond the
    ''' next repaint.
    ''' </summary>
    Public Sub line(ByVal barva As System.Drawing.Pen, ByVal xx1 As Integer, ByVal yy1 As Integer, ByVal xx2 As Integer, ByVal yy2 As Integer)
        Dim gr As System.Drawing.Graphics = CreateGraphics()
        gr.DrawLine(barva, xx1, yy1, xx2, yy2)
        gr.Dispose()
    End Sub

    ''' <summary>
    ''' Draws black text at a pixel position; the brush, the format and the Graphics are disposed as
    ''' soon as the string is drawn.
    ''' </summary>
    Public Sub DrawText(ByVal retezec As String, ByVal fontem As Font, ByVal xx1 As Integer, ByVal yy1 As Integer)
        Dim gr As Graphics
        gr = CreateGraphics()
        Dim myBrush As SolidBrush
        myBrush = New SolidBrush(Color.Black)
        Dim myFormat As StringFormat
        myFormat = New StringFormat()
        gr.DrawString(retezec, fontem, myBrush, xx1, yy1, myFormat)
        myFormat.Dispose()
        myBrush.Dispose()
        gr.Dispose()

    End Sub
    ''' <summary>
    ''' Repaints the view from DTVdrahy. Drawing goes straight through CreateGraphics and is not
    ''' kept, so anything covering the form erases it; that is why every dialog and menu action ends
    ''' with regen, and Paint calls it too. G 0 only moves the pen, and G 1 draws from the last point.
    ''' </summary>
    Sub regen()
        Dim x2b, y2b, uhelA, uhelK As Integer
        Dim DMF As Integer
        clear()
        ' The two white axes run through the screen position of real (0,0) and span ±10000 real
        ' units.
        Dim xx1 As Integer = displayX(0)
        Dim yy1 As Integer = displayY(0)
        line(white, displayX(-10000), yy1, displayX(10000), yy1)
        line(white, xx1, displayY(-10000), xx1, displayY(10000))
        Dim RR As DataRow
        Dim G As Object
        Dim poX1, poY1 As Double
        Dim xxS1, yyS1 As Integer
        Dim radStav As Byte
        Dim cyk As Integer
        Dim Ox, Oy As Double
        Dim Ok As Integer
        ' The previous point starts at the origin, so a G 1 or arc before any G 0 starts from
        ' (0,0) in real coordinates. On screen, however, it starts from x2b and y2b, which start
        ' at 0.
        poX1 = 0 : poY1 = 0
        For cyk = 0 To DTVdrahy.Count - 1
            RR = DTVdrahy(cyk).Row

            xx1 = displayX(RR("X"))
            yy1 = displayY(RR("Y"))
            ' The arc radius in pixels is rounded to an Integer, so at DspM = 0.5 it is 5 pixels.
            DMF = 10 * DspM
            G = RR("G")
            Select Case G
                ' G 0 only moves the pen: it updates both the screen anchor (x2b, y2b) and the
                ' real previous point (poX1, poY1) that the arc cases need.
                Case 0 : x2b = xx1 : y2b = yy1 : poX1 = RR("X") : poY1 = RR("Y")
                Case 1 : line(green, x2b, y2b, xx1, yy1) : x2b = xx1 : y2b = yy1 : poX1 = RR("X") : poY1 = RR("Y")
                ' The arc centre comes from the previous point and this row's point. Nothing is
                ' drawn when ComputeOblouk reports no centre (radStav 1), but the previous point
                ' still moves on.
                Case 2 : ComputeOblouk(False, poX1, poY1, RR("X"), RR("Y"), RR("R"), Ox, Oy, radStav)
                    If radStav = 0 Then
                        uhelK = RADtoDEG(uhelX(Ox, Oy, poX1, poY1))
                        uhelA = RADtoDEG(uhelX(Ox, Oy, RR("X"), RR("Y")))
                        ' Keeps the sweep non-negative across the 0/360 seam: uhelK 10 and uhelA
                        ' 350 become 370 - 350 = 20 degrees.
                        If (uhelK < uhelA) Then uhelK = 360 + uhelK
                        Ok = uhelK - uhelA
                        xxS1 = displayX(Ox) : yyS1 = displayY(Oy)
                        ' DrawArc measures angles clockwise on the screen, while real angles run
                        ' counterclockwise with Y up, so the real angle a becomes the screen angle
                        ' 360 - a.
                        oblouk(green, xxS1, yyS1, DMF, 360 - uhelK, Ok)
                    End If
                    poX1 = RR("X") : poY1 = RR("Y") : x2b = xx1 : y2b = yy1
                Case 3 : ComputeOblouk(True, poX1, poY1, RR("X"), RR("Y"), 10, Ox, Oy, radStav)
                    If radStav = 0 Then
                        uhelK = RADtoDEG(uhelX(Ox, Oy, poX1, poY1))
                        uhelA = RADtoDEG(uhelX(Ox, Oy, RR("X"), RR("Y")))
                        ' This is the mirror image of the G 2 case: the end angle is lifted past
                        ' the start, and the sweep is passed as negative so that the arc runs the
                        ' other way on screen.
                        If (uhelA < uhelK) Then uhelA = 360 + uhelA
                        Ok = uhelA - uhelK
                        xxS1 = displayX(Ox) : yyS1 = displayY(Oy)
                        oblouk(green, xxS1, yyS1, DMF, 360 - uhelK, -Ok)
                    End If
                    poX1 = RR("X") : poY1 = RR("Y") : x2b = xx1 : y2b = yy1
            End Select
        Next
    End Sub
    ' Under X without a compositing window manager, the area that a closed dialog covered is
    ' repainted after the action's own regen, so the view is drawn again on every Paint.
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        regen()
    End Sub
    ''' <summary>
    ''' Draws an arc of the given pixel radius centred at (xxS, yyS). Any exception from DrawArc is
    ''' swallowed, so one bad arc does not stop the rest of regen.
    ''' </summary>
    Private Sub oblouk(ByVal barva As System.Drawing.Pen, ByVal xxS As Integer, ByVal yyS As Integer, ByVal polomer As Integer, ByVal startUhel As Integer, ByVal uhel As Integer)
        Dim gr As System.Drawing.Graphics = CreateGraphics()
        Try
            gr.DrawArc(barva, xxS - polomer, yyS - polomer, 2 * polomer, 2 * polomer, startUhel, uhel)
        Catch
        End Try
        gr.Dispose()
    End Sub

    Public Sub midpoint(ByVal Bm1X As Double, ByVal Bm1Y As Double, ByVal Bm2X As Double, ByVal Bm2Y As Double, ByRef bmX As Double, ByRef bmY As Double)
        bmX = (Bm2X + Bm1X) / 2
        bmY = (Bm2Y + Bm1Y) / 2
    End Sub

    'pro line-line kolmice k lini B1,B2 vedouci bodem bod1 ---------------------------------------------
    Public Sub KolmiceBodemKprimce(ByVal LinB1x As Double, ByVal LinB1y As Double, ByVal LinB2x As Double, ByVal LinB2y As Double, ByVal bod1x As Double, ByVal bod1y As Double, _
                                  ByRef LB3x As Double, ByRef LB3y As Double, ByRef LB4x As Double, ByRef LB4y As Double)
        Dim NVx, NVy As Double
        Call NormVektor(LinB1x, LinB1y, LinB2x, LinB2y, NVx, NVy)
        ' The perpendicular is represented by two points at parameters -10 and +10 along the
        ' normal through bod1, which is enough for IntLinArc to treat it as a line.
        Call BodLineFromPar(NVx, NVy, bod1x, bod1y, -10, LB3x, LB3y)
        Call BodLineFromPar(NVx, NVy, bod1x, bod1y, 10, LB4x, LB4y)
    End Sub

    ''' <summary>
    ''' Turns the vector from Svektor a quarter turn counterclockwise: (3, 4) becomes (-4, 3).
    ''' </summary>
    Public Sub NormVektor(ByVal NV1x As Double, ByVal NV1y As Double, ByVal Nv2X As Double, ByVal NV2Y As Double, ByRef NVx As Double, ByRef NVy As Double)
        Call Svektor(NV1x, NV1y, Nv2X, NV2Y, NVx, NVy)
        Dim Pomoc As Double = NVx
        NVx = -1 * NVy
        NVy = Pomoc
    End Sub

    ''' <summary>
    ''' Gives the point at bodP + Param * SmerP; the direction is not normalised, so the distance
    ''' scales with its length.
    ''' </summary>
    Public Sub BodLineFromPar(ByVal SmerPX As Double, ByVal SmerPY As Double, ByVal bodPx As Double, ByVal bodPy As Double, ByVal Param As Double, ByRef BhledX As Double, ByRef BhledY As Double)
        BhledX = bodPx + SmerPX * Param
        BhledY = bodPy + SmerPY * Param
    End Sub

    ''' <summary>
    ''' Finds an arc centre that is equidistant from both end points (so it lies on the
    ''' perpendicular bisector of the chord) and at distance radObl from the start point, by
    ''' intersecting that bisector with a circle of radius radObl around the start.
    ''' </summary>
    Public Sub ComputeOblouk(ByVal G2 As Boolean, ByVal obl1X As Double, ByVal obl1Y As Double, ByVal obl2X As Double, ByVal obl2Y As Double, ByVal radObl As Double, _
                                   ByRef oblSX As Double, ByRef oblSY As Double, ByRef stav As Byte)
        Dim vysledek As Byte
        Dim Bm1x, Bm1y As Double ' kolmic

        Call midpoint(obl1X, obl1Y, obl2X, obl2Y, Bm1x, Bm1y)
        Dim LB3x, LB3y, LB4x, LB4y As Double
        Call KolmiceBodemKprimce(obl1X, obl1Y, obl2X, obl2Y, Bm1x, Bm1y, LB3x, LB3y, LB4x, LB4y)
        Dim r1x, r1y, r2x, r2y As Double
        Call IntLinArc(LB3x, LB3y, LB4x, LB4y, obl1X, obl1Y, radObl, r1x, r1y, r2x, r2y, vysledek)
        ' With no intersection stav is 1 and the centre outputs are left unchanged. With two, G2
        ' True takes the first intersection and G2 False the second, which chooses the side of the
        ' chord.
        Select Case vysledek
            Case 0 : stav = 1 'zadna prusecka
            Case 1 : stav = 0 : oblSX = r1x : oblSY = r1y 'jeden prusek
            Case 2 : stav = 0 'dva prusecky
                If G2 = True Then oblSX = r1x : oblSY = r1y Else oblSX = r2x : oblSY = r2y
        End Select
    End Sub

    ''' <summary>
    ''' Writes DTVdrahy as a .h program with numbered lines. Header rows set the heights, depth,
    ''' feed and repeat count for the text that follows. A text with a repeat count is wrapped in a
    ''' label that is called again, and each call lowers the Q1 depth by dK. Rows with G codes other
    ''' than 0, 1 and 101..103 produce no output here.
    ''' </summary>
    Private Sub Heidenhain(ByVal jmenoProgramu As String)
        Dim RR As DataRow
        Dim posuv As Double
        Dim Celkem As Integer
        Dim prvniPohyb As Double
        Dim cyk As Integer
        Dim cykd As Integer = 0
        Dim cykl As Integer = 0
        Dim dK, dCu As Double
        Dim velX, velY As Double
        Dim pozice As Integer
        Dim G As Object
        Dim posun As String

        ' The file is created under the name as typed; only the text inside the program uses the
        ' upper-cased name.
        FileOpen(1, jmenoProgramu + ".h", OpenMode.Output)

        jmenoProgramu = jmenoProgramu.ToUpper
        PrintLine(1, "0  BEGIN PGM " + jmenoProgramu + " MM")
        PrintLine(1, "1  BLK FORM 0.1 Z X-300 Y-300 Z-60")
        PrintLine(1, "2  BLK FORM 0.2 X+300 Y+300 Z+30")
        Celkem = DTVdrahy.Count - 1

        Dim posunz As String = ""

        ' Line numbers step by 10 and are raised before each numbered line, so the first numbered
        ' statement is 20.
        pozice = 10
        prvniPohyb = 0
        For cyk = 0 To Celkem
            RR = DTVdrahy(cyk).Row
            G = RR("g")
            Select Case G

                Case 101 : velX = RR("X") : velY = RR("Y")
                Case 102 : dCu = RR("X") : dK = RR("Y")
                Case 103
                    ' A new 103 header first closes the previous text's repeat block; cykd still
                    ' holds that text's count at this point, because it is reassigned only below.
                    If cykd > 0 Then
                        pozice = pozice + 10
                        PrintLine(1, Format$(pozice, "###") & " CALL LBL" & cykl & " REP " & cykd & "/" & cykd)
                    End If
                    ' prvniPohyb = -1 marks the next rapid as the first of this text, which needs
                    ' the full retract to velX first.
                    posuv = RR("X") : cykd = RR("Y") : prvniPohyb = -1
                    If cykd > 0 Then
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        ' Format$ follows the current culture, so any decimal comma is turned into
                        ' a point; a dCu of 1,5 is written as 1.5.
                        posunz = " FN0: Q1 = " & dCu
                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)

                        cykl = cykl + 1
                        pozice = pozice + 10
                        PrintLine(1, Format$(pozice, "###") & " LBL" & cykl)

                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        ' Adds the negated depth on every pass through the label: with dCu = 0 and
                        ' dK = 0.2, Q1 becomes -0.2 on the first pass, -0.4 on the second, and so
                        ' on.
                        posunz = " FN1: Q1 =Q1 +" & -dK
                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)
                    End If

                Case 0
                    ' The first move of a text retracts to velX, moves to X/Y at rapid, drops to
                    ' velY + dCu and then feeds down. With velX 50, velY 2, dCu 0 and dK 0.3, that
                    ' gives Z50, X/Y, Z2, then Z-0.3 at the feed.
                    If Not prvniPohyb = 0 Then
                        posunz = " L Z" + Format$(velX, "0.0")
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".") + " FMAX"
                        PrintLine(1, posunz)

                        posun = " L"
                        posun = posun & " X" & Format$(RR("X"), "0.000") & " Y" & Format$(RR("y"), "0.000")
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        posun = posun.Replace(",", ".") + " FMAX"
                        PrintLine(1, posun)
                        posunz = " L Z" + Format$(velY + dCu, "0.0")
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".") + " FMAX"
                        PrintLine(1, posunz)

                        ' Inside a repeat block the plunge goes to Q1, so each repetition cuts
                        ' deeper; without repeats it goes to the fixed depth dCu - dK.
                        If cykd > 0 Then
                            posunz = " L Z Q1"
                        Else
                            posunz = " L Z" + Format$(dCu - dK, "0.0")
                        End If
                        posunz = posunz & " F" & Format$(posuv, "0")
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)

                        prvniPohyb = 0
                    Else
                        ' Later moves within the same text skip the high retract and lift only to
                        ' the clearance velY + dCu before moving on.
                        posunz = " L Z" + Format$(velY + dCu, "0.0")
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".") + " FMAX"
                        PrintLine(1, posunz)

                        posun = " L"
                        posun = posun & " X" & Format$(RR("X"), "0.000") & " Y" & Format$(RR("y"), "0.000")
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        posun = posun.Replace(",", ".") + " FMAX"
                        PrintLine(1, posun)
                        If cykd > 0 Then
                            posunz = " L Z Q1"
                        Else
                            posunz = " L Z" + Format$(dCu - dK, "0.0")
                        End If
                        posunz = posunz & " F" & Format$(posuv, "0")
                        pozice = pozice + 10
                        Print(1, Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)

                    End If
                ' A G 1 row becomes a feed move in X/Y at the current depth; the feed set by the
                ' last plunge stays in effect.
                Case 1
                    posun = " L X" & Format$(RR("X"), "0.000") & " Y" & Format$(RR("Y"), "0.000")
                    pozice = pozice + 10
                    Print(1, Format$(pozice, "###"))

                    posun = posun.Replace(",", ".")
                    PrintLine(1, posun)

            End Select

        Next

        ' The program always finishes by retracting to the last velX seen, then closes any open
        ' repeat block and ends.
        posunz = " L Z" + Format$(velX, "0.0")
        pozice = pozice + 10
        Print(1, Format$(pozice, "###"))

        posunz = posunz.Replace(",", ".") + " FMAX"
        PrintLine(1, posunz)

        If cykd > 0 Then
            pozice = pozice + 10
            PrintLine(1, Format$(pozice, "###") & " CALL LBL" & cykl & " REP " & cykd & "/" & cykd)
        End If

        pozice = pozice + 10
        PrintLine(1, pozice & " END PGM " & jmenoProgramu & " MM")
        FileClose(1)
        ' Opens the result in Notepad through Shell. The path is relative, so it refers to the
        ' current directory.
        Shell("notepad """ + jmenoProgramu + ".h""", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Writes the same path sequence as the .h writer in G-code form, with N-numbered lines, G0
    ''' rapids and G1 feeds. Repeat counts are ignored here, so every text is cut once to dCu - dK.
    ''' </summary>
    Private Sub ISOkod(ByVal jmenoProgramu As String)

        FileOpen(1, jmenoProgramu + ".ncc", OpenMode.Output)

        jmenoProgramu = jmenoProgramu.ToUpper
        Dim RR As DataRow
        Dim posuv As Double
        Dim Celkem As Integer
        Dim prvniPohyb As Double
        Dim cyk As Integer
        Dim dK, dCu As Double
        Dim velX, velY As Double
        Dim pozice As Integer
        Dim G As Object
        Dim posun As String

        ' The header lines depend on cisloUziv; when it is 1, the name is wrapped into the first
        ' line instead of being written on a line of its own.
        If (cisloUziv = 1) Then
            PrintLine(1, "%_N_" + jmenoProgramu + "_MPF")
            PrintLine(1, ";$PATH=/_N_WKS_DIR/_N_PISMO_WPD")
        Else
            PrintLine(1, "%")
            PrintLine(1, jmenoProgramu)
        End If
        Celkem = DTVdrahy.Count - 1

        Dim posunz As String = ""

        pozice = 10
        prvniPohyb = 0
        For cyk = 0 To Celkem
            RR = DTVdrahy(cyk).Row
            G = RR("g")
            Select Case G


                Case 101 : velX = RR("X") : velY = RR("Y")
                Case 102 : dCu = RR("X") : dK = RR("Y")
                ' Only the feed is taken from the 103 row; its Y value (the repeat count) is not
                ' used in this format.
                Case 103 : posuv = RR("X") : prvniPohyb = -1

                ' The first and later moves of a text follow the same retract, approach and plunge
                ' pattern as in the .h writer, with G0 in place of FMAX.
                Case 0
                    If Not prvniPohyb = 0 Then
                        posunz = " G0 Z" + Format$(velX, "0.0")
                        pozice = pozice + 10
                        Print(1, "N" + Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)

                        posun = " G0"
                        posun = posun & " X" & Format$(RR("X"), "0.000") & " Y" & Format$(RR("y"), "0.000")
                        pozice = pozice + 10
                        Print(1, "N" + Format$(pozice, "###"))

                        posun = posun.Replace(",", ".")
                        PrintLine(1, posun)
                        posunz = " G0 Z" + Format$(velY + dCu, "0.0")
                        pozice = pozice + 10
                        Print(1, "N" + Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)

                        posunz = " G1 Z" + Format$(dCu - dK, "0.0")
                        posunz = posunz & " F" & Format$(posuv, "0")
                        pozice = pozice + 10
                        Print(1, "N" + Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)

                        prvniPohyb = 0
                    Else
                        posunz = " G0 Z" + Format$(velY + dCu, "0.0")
                        pozice = pozice + 10
                        Print(1, "N" + Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)

                        posun = " G0"
                        posun = posun & " X" & Format$(RR("X"), "0.000") & " Y" & Format$(RR("y"), "0.000")
                        pozice = pozice + 10
                        Print(1, "N" + Format$(pozice, "###"))

                        posun = posun.Replace(",", ".")
                        PrintLine(1, posun)
                        posunz = " G1 Z" + Format$(dCu - dK, "0.0")
                        posunz = posunz & " F" & Format$(posuv, "0")
                        pozice = pozice + 10
                        Print(1, "N" + Format$(pozice, "###"))

                        posunz = posunz.Replace(",", ".")
                        PrintLine(1, posunz)
                    End If
                Case 1
                    posun = " G1 X" & Format$(RR("X"), "0.000") & " Y" & Format$(RR("Y"), "0.000")
                    pozice = pozice + 10
                    Print(1, "N" + Format$(pozice, "###"))

                    posun = posun.Replace(",", ".")
                    PrintLine(1, posun)

            End Select

        Next

        ' Ends with a retract to the last velX, then M30 and a closing "%".
        posunz = " G0 Z" + Format$(velX, "0.0")
        pozice = pozice + 10
        Print(1, "N" + Format$(pozice, "###"))

        posunz = posunz.Replace(",", ".")
        PrintLine(1, posunz)

        pozice = pozice + 10
        PrintLine(1, "N" & pozice & " M30")
        pozice = pozice + 10
        PrintLine(1, "%")
        FileClose(1)
        Shell("notepad """ + jmenoProgramu + ".ncc""", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Starts a new text: NovyText tells ZpracovatTextForm to create and add a row instead of
    ''' overwriting rowE.
    ''' </summary>
    Private Sub ZadaniPopisu()
        NovyText = True
        Texty.TextBox1.Text = ""
        Texty.ShowDialog()
        ZpracovatTextForm()
        regen()

    End Sub
    ''' <summary>
    ''' Copies the Texty fields into rowE and rebuilds all paths. This happens only when
    ''' selectbutton is 1 and the text is not empty. A non-numeric entry makes CDbl throw, and
    ''' nothing catches it here.
    ''' </summary>
    Private Sub ZpracovatTextForm()
        If Texty.selectbutton = 1 Then
            If (Not (Texty.TextBox1.Text = "")) Then
                If NovyText Then rowE = DataTable3.NewRow
                rowE.BeginEdit()
                rowE("Text") = Texty.TextBox1.Text
                rowE("pv") = CDbl(Texty.TextBox4.Text)
                ' The combo index is stored plus one, so font numbers start at 1; EditacePopisu
                ' subtracts one when it refills the combo box.
                rowE("ps") = CByte(Texty.ComboBox1.SelectedIndex + 1)
                rowE("pw") = CDbl(Texty.TextBox11.Text)
                rowE("pz") = CDbl(Texty.TextBox10.Text)
                rowE("pm") = CByte(Texty.ComboBox3.SelectedIndex)
                rowE("PoS") = CByte(Texty.ComboBox2.SelectedIndex)
                rowE("PoX") = CDbl(Texty.TextBox2.Text)
                rowE("PoY") = CDbl(Texty.TextBox3.Text)
                rowE("POU1") = CDbl(Texty.TextBox12.Text)
                rowE("POU2") = CDbl(Texty.TextBox13.Text)

                ' With a target length PODL, the width factor pw is recomputed from the natural
                ' width at pw = 1 and no slant, because DelkaTextu scales linearly with width. For
                ' a straight text, PODL 100 and a natural width dd of 50 give pw = 2.
                If Texty.CheckBox1.Checked = True Then
                    rowE("PODL") = CDbl(Texty.TextBox15.Text)
                    If rowE("podl") > 0 Then
                        Dim dd As Double = 0
                        If rowE("PODL") > 0 Then
                            dd = DelkaTextu(rowE("text"), rowE("ps"), rowE("pv"), 1, 0)
                            If dd > 0 Then
                                Select Case rowE("poS")
                                    Case 0 : rowE("pw") = rowE("PODL") / dd
                                    ' On an arc, PODL is taken as degrees of a circle of radius
                                    ' POU1: POU1 50 and PODL 90 give an arc length of π·50/180·90
                                    ' ≈ 78.54, and with dd 39.27 that makes pw = 2.
                                    Case 1, 2 : rowE("pw") = Math.PI * rowE("POU1") / 180 * rowE("PODL") / dd
                                End Select
                            End If
                        End If
                    End If
                Else : rowE("PODL") = 0
                End If
                rowE("TE1") = CDbl(Texty.TextBox6.Text)
                rowE("TE2") = CDbl(Texty.TextBox5.Text)
                rowE("TE3") = CDbl(Texty.TextBox7.Text)
                rowE("TE4") = CDbl(Texty.TextBox8.Text)
                rowE("TE5") = CDbl(Texty.TextBox9.Text)
                rowE("TE6") = CDbl(Texty.TextBox14.Text)
                rowE.EndEdit()
                ' Only a new row is added; an edited row already belongs to DataTable3, and
                ' EndEdit has committed its changes.
                If NovyText Then DataTable3.Rows.Add(rowE)
                generujCLdata()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Measures a text without producing path rows: each character adds its width plus a gap of
    ''' 0.333·vyska·width, and the last gap is taken off at the end. Two characters of width 5 at
    ''' height 10 and width 1 give 5 + 3.33 + 5 + 3.33 - 3.33 = 13.33.
    ''' </summary>
    Public Function DelkaTextu(ByVal ZadText As String, ByVal fonto As Integer, ByVal vyska As Double, ByVal width As Double, ByVal zkos As Double) As Double

        Dim cyk As Integer = 0
        Dim StartX As Double = 0.0
        Dim startY As Double = 0.0
        Dim chSirka As System.Double = 0.0
        Dim DeltaStartX As Double = 0.0
        Dim xx As Double = 0.0
        Dim yy As Double = 0.0
        xx = StartX
        yy = startY
        For cyk = 0 To ZadText.Length - 1
            OutChar(Asc(ZadText(cyk)), fonto, xx, yy, vyska, width, 0, DEGtoRAD(zkos), 0, chSirka, True)
            DeltaStartX = DeltaStartX + chSirka + 0.333 * vyska * width
            xx = DeltaStartX
            yy = startY
        Next cyk
        Return xx - 0.333 * vyska * width
    End Function

    ''' <summary>
    ''' Lays a text along a straight line at angle uhel: the advance is accumulated along the
    ''' unrotated baseline from StartX, and each new origin is then turned about the text start (xx,
    ''' yy).
    ''' </summary>
    Public Sub TextCL(ByVal ZadText As String, ByVal fonto As Integer, ByVal StartX As Double, ByVal startY As Double, ByVal vyska As Double, ByVal width As Double, ByVal uhel As Double, ByVal zkos As Double, ByVal mirro As Integer)
        Dim cyk As Integer = 0
        Dim chSirka As System.Double = 0.0
        Dim DeltaStartX, DeltaStartY As Double
        Dim xx, yy As Double
        xx = StartX
        yy = startY
        DeltaStartX = StartX
        DeltaStartY = startY
        For cyk = 0 To ZadText.Length - 1
            OutChar(Asc(ZadText(cyk)), fonto, DeltaStartX, DeltaStartY, vyska, width, DEGtoRAD(uhel), DEGtoRAD(zkos), mirro, chSirka, False)
            ' The spacing rule is the same as in DelkaTextu, so the width measured there matches
            ' what is laid out here.
            StartX = StartX + chSirka + 0.333 * vyska * width
            DeltaStartX = StartX
            DeltaStartY = startY
            RotaceBodu(xx, yy, DEGtoRAD(uhel), DeltaStartX, DeltaStartY)
        Next cyk
        regen()
    End Sub


    ''' <summary>
    ''' Lays a text around a circle of radius polomer centred at (stredX, stredY), starting at angle
    ''' StartU. The outside variant steps clockwise, and the inside variant steps counterclockwise
    ''' with the glyphs turned half a turn.
    ''' </summary>
    Public Sub TextCLoblouk(ByVal ZadText As String, ByVal fonto As Integer, ByVal stredX As Double, ByVal stredY As Double, ByVal vyska As Double, ByVal width As Double, ByVal uhel As Double, ByVal zkos As Double, ByVal mirro As Integer, _
                   ByVal polomer As Double, ByVal StartU As Double, ByVal vnejsi As Boolean)
        Dim cyk As Integer = 0
        Dim chSirka As System.Double = 0.0
        Dim xx, yy As Double
        Dim Uhel1, Uhel2, Uhel3 As Double
        xx = polomer + stredX
        yy = stredY
        Uhel1 = 0
        Uhel3 = 0
        Uhel2 = 0
        ' The glyphs on the outside are turned 90 degrees back from the radius angle so that they
        ' stand tangent to the circle; on the inside a further π turns them over to face the
        ' centre.
        Uhel1 = DEGtoRAD(StartU - 90)
        If vnejsi = False Then Uhel1 = Uhel1 + Math.PI
        RotaceBodu(stredX, stredY, DEGtoRAD(StartU), xx, yy)

        For cyk = 0 To ZadText.Length - 1
            OutChar(Asc(ZadText(cyk)), fonto, xx, yy, vyska, width, Uhel1, DEGtoRAD(zkos), mirro, chSirka, False)
            ' Each character's advance is treated as a chord: the step angle is 2·asin(advance / 2
            ' / polomer). An advance of 10 on radius 50 gives 2·asin(0.1) ≈ 0.2003 rad, about 11.5
            ' degrees.
            Uhel3 = Math.Abs((chSirka + 0.333 * vyska * width) / 2 / polomer)
            Uhel2 = -2 * Math.Abs(Math.Asin(Uhel3))
            If vnejsi = False Then Uhel2 = -1 * Uhel2
            Uhel1 = Uhel1 + Uhel2
            RotaceBodu(stredX, stredY, Uhel2, xx, yy)
        Next cyk
        regen()
    End Sub
    ''' <summary>
    ''' Appends one character's glyph points to DataTable2, scaled, slanted, mirrored, rotated and
    ''' moved to (chX, chY), and returns its width in chSirka. When JenomZjistitSirku is True, only
    ''' the width is computed.
    ''' </summary>
    Private Sub OutChar(ByVal ASCI As Integer, ByVal Fontem As Integer, ByVal chX As Double, ByVal chY As Double, ByVal chVyska As Double, ByVal chWidth As Double, ByVal chUhel As Double, ByVal chZkos As Double, ByVal chMirr As Double, ByRef chSirka As System.Double, ByVal JenomZjistitSirku As Boolean)
        Dim cyk As Integer = 0
        Dim RR As DataRow
        Dim GG As DataRow
        Dim sr As Integer = 0
        Dim xx, yy, uhl, tgs As Double
        xx = 0
        yy = 0
        uhl = 0
        ' A height or width of zero or less returns at once without setting chSirka, so the caller
        ' keeps the width from the previous character.
        If chVyska <= 0 Then
            Exit Sub
        End If
        If chWidth <= 0 Then
            Exit Sub
        End If
        ' A space (code 32) has no glyph rows and is given a width of height times width.
        If ASCI = 32 Then
            chSirka = chVyska * chWidth
            Exit Sub
        End If
        ' A character with no rows in the font keeps this default width, equal to the height.
        chSirka = chVyska

        If Not chZkos = 0 Then
            tgs = Math.Sin(chZkos) / Math.Cos(chZkos)
        Else
            tgs = 0
        End If

        ' Changes the shared filter on DTVfont on every call, so the view shows only this font's
        ' points for this character code afterwards.
        DTVfont.RowFilter = "font=" & Fontem & " and ASC=" & ASCI

        For cyk = 0 To DTVfont.Count - 1
            RR = DTVfont(cyk).Row
            If sr < RR("X") Then sr = RR("X")
            ' Maps the glyph grid bytes to the text height: byte 50 gives 0, and byte 178 gives
            ' (44.5 - 12.5)·h/32 = h, so a height of 10 puts Y = 178 at 10.
            xx = (((((RR("X") / 4) - 12.5)) * chVyska) / 32) * chWidth
            yy = (((((RR("Y") / 4) - 12.5)) * chVyska) / 32)
            ' The slant shifts each point sideways by |y|·tan(zkos), in the direction of the slant
            ' above the baseline and the opposite way below it.
            uhl = Math.Abs(yy * tgs)
            If chZkos < 0 Then uhl = -uhl
            If (yy >= 0) Then xx = xx + uhl Else xx = xx - uhl
            ' Mirror mode 1 flips about the baseline and mode 2 flips about the glyph's own origin
            ' in X; any other value leaves the point as it is.
            Select Case chMirr
                Case 1 : yy = -yy
                Case 2 : xx = -xx
            End Select
            If Not chUhel = 0 Then
                RotaceBodu(0, 0, chUhel, xx, yy)
            End If
            xx = xx + chX
            yy = yy + chY
            ' The width follows the largest X byte seen so far among the glyph points, so after
            ' the loop it reflects the right-most point.
            chSirka = ((sr / 4) - 12.5) * chVyska / 32 * chWidth
            If JenomZjistitSirku = False Then
                GG = DataTable2.NewRow
                GG("G") = RR("G")
                GG("X") = xx
                GG("Y") = yy
                DataTable2.Rows.Add(GG)
            End If
        Next cyk

    End Sub

    ''' <summary>
    ''' Shows the text list. The Edit dialog then sets SeleBut to 1 to edit the row selected as selT
    ''' or to 2 to delete it; when selT is below 0, neither happens.
    ''' </summary>
    Private Sub EditacePopisu()
        Edit.DataGrid1.DataSource = DTVtexty
        Edit.DataGridTableStyle1.MappingName = DTVtexty.Table.TableName
        Edit.ShowDialog()
        Select Case Edit.SeleBut
            Case 1
                If (selT >= 0) Then
                    NovyText = False
                    ' The Texty fields are filled from the existing row, so that
                    ' ZpracovatTextForm, with NovyText False, writes back into the same row.
                    rowE = DTVtexty(selT).Row
                    Texty.TextBox1.Text = rowE("Text")
                    Texty.TextBox4.Text = rowE("pv")
                    Texty.ComboBox1.SelectedIndex = rowE("ps") - 1
                    Texty.TextBox11.Text = rowE("pw")
                    Texty.TextBox10.Text = rowE("pz")
                    Texty.ComboBox3.SelectedIndex = rowE("pm")
                    Texty.ComboBox2.SelectedIndex = rowE("PoS")
                    Texty.TextBox2.Text = rowE("PoX")
                    Texty.TextBox3.Text = rowE("PoY")

                    Texty.TextBox12.Text = rowE("POU1")
                    Texty.TextBox13.Text = rowE("POU2")
                    If (rowE("poDL") > 0) Then
                        Texty.TextBox15.Text = rowE("poDL")
                        Texty.CheckBox1.Checked = True
                    Else : Texty.CheckBox1.Checked = False
                    End If
                    Texty.TextBox6.Text = rowE("TE1")
                    Texty.TextBox5.Text = rowE("TE2")
                    Texty.TextBox7.Text = rowE("TE3")
                    Texty.TextBox8.Text = rowE("TE4")
                    Texty.TextBox9.Text = rowE("TE5")
                    Texty.TextBox14.Text = rowE("TE6")
                    Texty.ShowDialog()
                    ZpracovatTextForm()
                End If
            ' The deletion is confirmed first; the deleted row then drops out of DTVtexty, and
            ' generujCLdata rebuilds the paths without it.
            Case 2
                If (selT >= 0) Then
                    rowE = DTVtexty(selT).Row
                    regen()
                    Dim odpoved2 As MsgBoxResult = MsgBox("Skutečně chcete smazat text: " & rowE("Text") & "?", vbYesNo)
                    If (odpoved2 = vbYes) Then
                        rowE.Delete()
                        generujCLdata()
                    End If
                End If

        End Select
        regen()

    End Sub

    ''' <summary>
    ''' Zooms only when zoomKoleckem is set. Each notch changes the scale by 3% and leaves DspX and
    ''' DspY alone, so the drawing scales about the screen position of real (0,0).
    ''' </summary>
    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        If (zoomKoleckem = False) Then Exit Sub
        Dim myMousePos As New Point(e.X, e.Y)
        If (e.Delta > 0) Then DspM = 0.97 * DspM
        If (e.Delta < 0) Then DspM = 1.03 * DspM
        regen()

        If DspM > 0 Then
            ' Inverts displayX and displayY to show the real coordinates under the pointer; the
            ' DspM > 0 guard keeps the division defined.
            Label1.Text = Format$((myMousePos.X - DspX) / DspM, "###0.000")
            Label2.Text = Format$((-(myMousePos.Y + DspY) / DspM), "###0.000")
        End If
        LaMouX = myMousePos.X
        LaMouY = myMousePos.Y
    End Sub

    ''' <summary>
    ''' Pans by the mouse movement since the previous event. Pan needs the middle button or Shift
    ''' when wheel zoom is on, and Shift only otherwise. Moving down 10 pixels lowers DspY by 10,
    ''' which moves the drawing down 10 pixels.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim myMousePos As New Point(e.X, e.Y)
        If (zoomKoleckem = True) Then
            If (e.Button = System.Windows.Forms.MouseButtons.Middle Or (Control.ModifierKeys And Keys.Shift) = Keys.Shift) Then
                DspX = DspX + myMousePos.X - LaMouX
                DspY = DspY - myMousePos.Y + LaMouY
                regen()
            End If
        Else
            If ((Control.ModifierKeys And Keys.Shift) = Keys.Shift) Then
                DspX = DspX + myMousePos.X - LaMouX
                DspY = DspY - myMousePos.Y + LaMouY
                regen()
            End If
        End If
        ' With Ctrl held, moving right grows the scale by 3%; any other movement, including a
        ' purely vertical one, shrinks it by 3%.
        If ((Control.ModifierKeys And Keys.Control) = Keys.Control) Then
            If (myMousePos.X > LaMouX) Then DspM = 1.03 * DspM Else DspM = 0.97 * DspM
            regen()
        End If
        If DspM > 0 Then
            Label1.Text = Format$((myMousePos.X - DspX) / DspM, "###0.000")
            Label2.Text = Format$((-(myMousePos.Y + DspY) / DspM), "###0.000")
        End If
        ' The last position is kept for the next event's deltas, so panning is relative and starts
        ' without a jump.
        LaMouX = myMousePos.X
        LaMouY = myMousePos.Y
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ZadaniPopisu()
    End Sub

    ''' <summary>
    ''' End stops the program at once, without the usual form closing sequence.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        End
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        MsgBox("Pro zvětšení/zmenšení obrazu stiskněte klávesu CTRL a pohybujte myší. Pro posun obrazu po obrazovce stikněte klávesu SHIFT a pohybujte myší")
        regen()
    End Sub

    ''' <summary>
    ''' Asks for the program name and runs the .h writer; an empty name, or Cancel, which makes
    ''' InputBox return an empty string, skips the export.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim jmenoProgramu As String = ""
        jmenoProgramu = InputBox("Jméno progamu: ")
        If Not jmenoProgramu = "" Then Heidenhain(jmenoProgramu)
        regen()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        f2.ShowDialog()
        regen()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ZadaniPopisu()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        EditacePopisu()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        EditacePopisu()

    End Sub


    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        NactiTexty()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        UlozTexty()
    End Sub

    ''' <summary>
    ''' Same as the .h export, but runs ISOkod.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim jmenoProgramu As String = ""
        jmenoProgramu = InputBox("Jméno progamu: ")
        If Not jmenoProgramu = "" Then ISOkod(jmenoProgramu)
        regen()
    End Sub

    ''' <summary>
    ''' Opens the help page relative to the current directory; any failure to start it shows a
    ''' message.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Try
            Process.Start("helpNCpopis.htm")
        Catch
            MsgBox("Nenalezen soubor HelpNCpopis.htm ", , "CHYBA")
        End Try
    End Sub

    ''' <summary>
    ''' Empties the path table reached through f1 before BitForm is shown, then points DTVdrahy at
    ''' that table so that regen draws what it holds after the dialog.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        f1.DataTable2.Clear()
        BitForm.ShowDialog()
        DTVdrahy.Table = f1.DataTable2
        regen()
    End Sub

    ''' <summary>
    ''' Appends one path row with the same G, X and Y columns that OutChar writes.
    ''' </summary>
    Public Sub pridejData(ByVal GG As Integer, ByVal xx As Double, ByVal yy As Double)
        Dim R1 As DataRow
        R1 = DataTable2.NewRow
        R1("G") = GG
        R1("X") = xx
        R1("Y") = yy
        DataTable2.Rows.Add(R1)
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        f3.ShowDialog()
        regen()
    End Sub
End Class
