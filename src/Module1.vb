' Holds application-wide shared state (one shared instance of each form, selection and user
' values, display and zoom settings) and a set of plane-geometry helpers built on a common
' tolerance, presnost. offsetline builds a perpendicular to a segment with RotaceBodu and cuts it
' with a circle of radius |okolik| using IntLinArc, then shifts both endpoints by the resulting
' vector. IntLinArc solves the line–circle quadratic after moving the circle centre to the origin;
' when no real root exists it falls back to PataKolmice2B, which expresses both lines as Record
' values with degree angles and intersects them in Int7_7.
#Region " System Namespaces"

Imports System.ComponentModel.Design
Imports System.Data

Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports System.Data.OleDb
#End Region

Module Module1
    ''' <summary>
    ''' The forms are created once with the module and shared, so every caller works on the same
    ''' instances.
    ''' </summary>
    Public f1 As New Form1
    Public f2 As New Form2
    Public f3 As New Form3

    Public Texty As New TextForm
    Public Edit As New EditForm
    Public BitForm As New bitmapa
    Public selT As Integer = -1
    Public NovyText As Boolean = True

    'uzivatel - bude spasny
    Public cisloUziv As Integer = 6
    Public uziv As String = "DEMO"

    Public DspX, DspY, DspM As Double
    Public LaMouX As Double
    Public LaMouY As Double
    Public zoomKoleckem As Boolean = True
    Public verse As String = "1.1.3"
    Public rowE As DataRow
    Public abcde As Boolean = True
    ''' <summary>
    ''' In this module r holds a line's direction in degrees, with X and Y a point on the line.
    ''' </summary>
    Structure Record
        Public g As Byte
        Public X, Y, r As Double
    End Structure
    ''' <summary>
    ''' Tolerance for near-zero components, discriminants and squared-distance checks.
    ''' </summary>
    Public Const presnost = 0.0000001

    ''' <summary>
    ''' Returns False and shows a message box if CDbl cannot parse the text, or if jenomKladne is
    ''' set and the value is below zero; zero itself passes.
    ''' </summary>
    Public Function testujDbl(ByVal inString As String, ByVal NazevCisla As String, ByVal jenomKladne As Boolean) As Boolean
        Dim cislo As Double = 0
        Try
            cislo = CDbl(inString)

            If jenomKladne Then
                If cislo < 0 Then
                    MsgBox("Chyba zadání čísla: " + NazevCisla + " (nesmí být záporné")
                    testujDbl = False
                    Exit Function
                End If
            End If
        Catch
            MsgBox("Chyba zadání čísla: " + NazevCisla)

            testujDbl = False
            Exit Function
        End Try
        testujDbl = True
    End Function
    Public Function DEGtoRAD(ByVal degree As Double) As Double
        Return System.Math.PI / 180 * degree
    End Function
    Public Function RADtoDEG(ByVal radian As Double) As Double
        Return 180 / System.Math.PI * radian
    End Function
    ''' <summary>
    ''' Rotates the point counterclockwise (in math axes) by Raduhel radians about the centre, in
    ''' place: (1,0) about (0,0) by π/2 becomes (0,1), up to rounding.
    ''' </summary>
    Public Sub RotaceBodu(ByVal RcentrX As Double, ByVal RcentrY As Double, ByVal Raduhel As Double, ByRef RbodX As Double, ByRef RbodY As Double)
        Dim xs, ys As Double

        xs = RbodX - RcentrX
        ys = RbodY - RcentrY
        RbodX = xs * Math.Cos(Raduhel) - ys * Math.Sin(Raduhel)
        RbodY = xs * Math.Sin(Raduhel) + ys * Math.Cos(Raduhel)
        RbodX = RbodX + RcentrX
        RbodY = RbodY + RcentrY
    End Sub
    ''' <summary>
    ''' Shifts a segment sideways by |okolik|, to the left of the direction 1→2 for positive values
    ''' and to the right for negative ones. Example: (0,0)-(10,0) with okolik 2 rotates (10,0) to
    ''' (0,10), the circle of radius 2 at (0,0) meets that perpendicular at (0,2), and the shift
    ''' (0,2) gives (0,2)-(10,2).
    ''' </summary>
    Public Sub offsetline(ByVal vzorX1 As Double, ByVal vzorY1 As Double, ByVal vzorX2 As Double, ByVal vzorY2 As Double, ByRef offsX1 As Double, ByRef offsY1 As Double, ByRef offsX2 As Double, ByRef offsY2 As Double, ByVal okolik As Double)

        Dim ct2x, ct2y As Double
        Dim smer, kol As Integer
        Dim ST2X, ST2Y As Double

        smer = 1
        If okolik < 0 Then smer = -1
        okolik = Math.Abs(okolik)

        ct2x = vzorX2
        ct2y = vzorY2

        ' Rotating point 2 by ±90° about point 1 gives a second point on the perpendicular through
        ' point 1.
        RotaceBodu(vzorX1, vzorY1, smer * Math.PI / 2, ct2x, ct2y)


        ' Point 1 lies at the circle centre, so b is 0 and the first root p = r/|L| lands exactly
        ' |okolik| along the perpendicular.
        IntLinArc(vzorX1, vzorY1, ct2x, ct2y, vzorX1, vzorY1, okolik, offsX1, offsY1, offsX2, offsY2, kol)

        Svektor(vzorX1, vzorY1, offsX1, offsY1, ST2X, ST2Y)
        offsX2 = vzorX2
        offsY2 = vzorY2
        PosunBodu(offsX2, offsY2, ST2X, ST2Y, False)

    End Sub
    ''' <summary>
    ''' Adds the shift to the point, or subtracts it when revers is True.
    ''' </summary>
    Public Sub PosunBodu(ByRef posBdX As Double, ByRef posBdY As Double, ByVal posunutiX As Double, ByVal posunutiY As Double, ByVal revers As Boolean)
        Dim ss As Integer
        If revers Then ss = -1 Else ss = 1

        posBdY = posBdY + ss * posunutiY
        posBdX = posBdX + ss * posunutiX
    End Sub
    ''' <summary>
    ''' Returns the vector from point 1 to point 2.
    ''' </summary>
    Public Sub Svektor(ByVal SV1X As Double, ByVal SV1Y As Double, ByVal SV2X As Double, ByVal SV2Y As Double, ByRef SvX As Double, ByRef SvY As Double)
        SvX = SV2X - SV1X
        SvY = SV2Y - SV1Y
    End Sub

    Public Sub IntLinArc(ByVal Bi1x As Double, ByVal Bi1Y As Double, ByVal Bi2X As Double, ByVal Bi2Y As Double, ByVal BiSX As Double, ByVal BiSY As Double, ByVal r As Double, ByRef Bint1x As Double, ByRef Bint1Y As Double, ByRef Bint2X As Double, ByRef Bint2Y As Double, ByRef bKol As Byte)

        '****************************************************************
        'Procedura hledá body proťátí přímky úsečky s kružnicí
        '****************************************************************
        Dim p, q, a, b, c, d, Linx, liny As Double
        Dim ypata As Byte
        'na vstupu: dvojice bodů Bi1, Bi2 (souřadnice proložené přímky určují tyto body), střed kružnice BiS, polomžr kružnice Br
        'na vystupu: 2 body průsečíků Bint1, Bint2, bKol: počet průsečíků

        'ulozime (a tim zaporne) pozice bodu, ktery bude stredem kruznice

        Svektor(Bi1x, Bi1Y, Bi2X, Bi2Y, Linx, liny)

        ' The inputs are ByVal, so moving them to centre-relative coordinates changes only local
        ' copies.
        PosunBodu(Bi1x, Bi1Y, BiSX, BiSY, True)
        PosunBodu(Bi2X, Bi2Y, BiSX, BiSY, True)

        bKol = 0

        ' With the line as Bi1 + t·L, |Bi1 + t·L|² = r² gives a t² + b t + c = 0; a is 0 only when
        ' both points coincide, and then no intersection is reported.
        a = NaDruhou(Linx) + NaDruhou(liny)
        If a = 0 Then Exit Sub
        ' kvadraticka rovnice, hledame p a q
        b = 2 * (Linx * Bi1x + liny * Bi1Y)
        c = NaDruhou(Bi1x) + NaDruhou(Bi1Y) - NaDruhou(r)

        d = NaDruhou(b) - 4 * a * c
        ' Snapping a tiny discriminant to zero turns a near-tangent line into a single touching
        ' point instead of two almost equal ones.
        If System.Math.Abs(d) < presnost Then d = 0

        If d < 0 Then
            PosunBodu(Bi1x, Bi1Y, BiSX, BiSY, False)
            PosunBodu(Bi2X, Bi2Y, BiSX, BiSY, False)


            ' The foot of the perpendicular from the centre is the touching point when it lies on
            ' the circle within tolerance.
            PataKolmice2B(Bi1x, Bi1Y, Bi2X, Bi2Y, BiSX, BiSY, Bint1x, Bint1Y, ypata) 'hledame patu kolmice spustene ze stredu kruznice, pokud existuje, je to dotykovy bod

            If ypata > 0 Then
                If JeBodNakruznici(Bint1x, Bint1Y, BiSX, BiSY, r) Then
                    bKol = 1
                End If
            End If

            Exit Sub
        End If
        If System.Math.Abs(d) < presnost Then
            p = -b / (2 * a)
            Bint1x = Linx * p + Bi1x
            Bint1Y = liny * p + Bi1Y
            bKol = 1
        Else
            ' Example: line (-5,0)-(5,0), centre (0,0), r 3 gives a 100, b -100, c 16, d 3600, so
            ' p 0.8 and q 0.2, that is (3,0) and (-3,0).
            p = (-b + Math.Sqrt(d)) / (2 * a)
            q = (-b - Math.Sqrt(d)) / (2 * a)

            Bint1x = Linx * p + Bi1x
            Bint1Y = liny * p + Bi1Y
            Bint2X = Linx * q + Bi1x
            Bint2Y = liny * q + Bi1Y
            bKol = 2
        End If

        ' Moves the results back from centre-relative coordinates.
        PosunBodu(Bint1x, Bint1Y, BiSX, BiSY, False)
        PosunBodu(Bint2X, Bint2Y, BiSX, BiSY, False)


    End Sub

    Public Function NaDruhou(ByVal ZakladCislo As Double) As Double
        NaDruhou = ZakladCislo * ZakladCislo
    End Function

    ''' <summary>
    ''' Compares squared distance against r², so the tolerance applies to squared units.
    ''' </summary>
    Public Function JeBodNakruznici(ByVal bbx As Double, ByVal bbY As Double, ByVal sbx As Double, ByVal sby As Double, ByVal sbr As Double) As Boolean
        'sb je zda bod nazkousku leží na kružnici
        If System.Math.Abs((bbx - sbx) ^ 2 + (bbY - sby) ^ 2 - sbr ^ 2) < presnost Then
            JeBodNakruznici = True
        Else
            JeBodNakruznici = False
        End If
    End Function

    ''' <summary>
    ''' Describes the segment's line by Pt1 and its direction, and the perpendicular through the
    ''' given point by that direction plus 90°, then intersects them.
    ''' </summary>
    Public Sub PataKolmice2B(ByVal Pt1X As Double, ByVal Pt1Y As Double, ByVal Pt2X As Double, ByVal Pt2Y As Double, ByVal bodemX As Double, ByVal bodemY As Double, ByRef PrskX As Double, ByRef PrskY As Double, ByRef vysld1 As Byte)
        Dim Bp2, bbodem As Record

        Bp2.g = 7
        Bp2.X = Pt1X
        Bp2.Y = Pt1Y
        Bp2.r = uhelX(Pt1X, Pt1Y, Pt2X, Pt2Y)
        Bp2.r = RADtoDEG(Bp2.r)

        bbodem.g = 7
        bbodem.X = bodemX
        bbodem.Y = bodemY
        bbodem.r = Bp2.r + 90

        vysld1 = 0
        Int7_7(Bp2, bbodem, PrskX, PrskY, vysld1)

    End Sub

	Public Sub Int7_7(ByRef bPrv As Record, ByRef bDru As Record, ByRef prs1x As Double, ByRef prs1y As Double, ByRef vysled As Byte)

		Dim k1min As Double
        Dim k2min As Double
        Dim p1min As Double
        Dim p2min As Double
        Dim omD As Double

        vysled = 0
        ' bPrv and bDru are ByRef, so this reduction also changes the caller's records; equal
        ' reduced angles mean parallel lines and vysled stays 0.
        If bPrv.r >= 180 Then bPrv.r = bPrv.r - 180
        If bDru.r >= 180 Then bDru.r = bDru.r - 180
        If bPrv.r = bDru.r Then
            ' chyba definovat smernice - jsou |"
            Exit Sub
        End If

		' A 90° line has no finite slope, so its x is taken directly and y comes from the other
		' line's y = kx + p form. Example: angle 0 through (0,0) and 90 through (3,5) meet at
		' (3,0).
		If bPrv.r = 90 Then
			'prvni je svisly
			k2min = System.Math.Tan(DEGtoRAD(bDru.r))
			p2min = bDru.Y - k2min * bDru.X
			prs1x = bPrv.X
			prs1y = k2min * prs1x + p2min
			vysled = 1
		Else
			If bDru.r = 90 Then
				'druha je svisla
				k1min = System.Math.Tan(DEGtoRAD(bPrv.r))
				p1min = bPrv.Y - k1min * bPrv.X
				prs1x = bDru.X
				prs1y = k1min * prs1x + p1min
				vysled = 1
			Else
                k1min = System.Math.Tan(DEGtoRAD(bPrv.r))
                p1min = bPrv.Y - k1min * bPrv.X
                k2min = System.Math.Tan(DEGtoRAD(bDru.r))
                p2min = bDru.Y - k2min * bDru.X

                omD = k1min - k2min
                If omD = 0 Then Exit Sub
                ' Solves k1·x + p1 = k2·x + p2 for x.
                prs1x = (p2min - p1min) / omD
                prs1y = k1min * prs1x + p1min
                vysled = 1
			End If
		End If
    End Sub


    ''' <summary>
    ''' Returns the angle of the vector from point s to point 1, measured from the positive X axis,
    ''' in [0, 2π); coincident points give 0. Example: from (0,0) to (-1,-1), uhjj is π/4 and the
    ''' result is 5π/4.
    ''' </summary>
    Public Function uhelX(ByVal ulXs As Double, ByVal ulYs As Double, ByVal ulX1 As Double, ByVal ulY1 As Double) As Double
        Dim uhjj As Double
        Dim delt1, delt2 As Double

        delt1 = ulX1 - ulXs
        delt2 = ulY1 - ulYs

        If Math.Abs(delt1) < presnost Then
            If Math.Abs(delt2) < presnost Then uhelX = 0 : Exit Function
            If delt2 > 0 Then
                uhelX = Math.PI / 2
                Exit Function
            Else
                uhelX = Math.PI * 1.5
                Exit Function
            End If
        End If
        ' The acute angle from absolute components is later placed in the right quadrant by the
        ' signs of delt1 and delt2.
        uhjj = System.Math.Atan(Math.Abs(delt2) / Math.Abs(delt1))
        If delt1 > 0 Then
            If Math.Abs(delt2) < presnost Then
                uhelX = 0
                Exit Function
            End If
            If delt2 > 0 Then
                uhelX = uhjj
                Exit Function
            Else
                uhelX = Math.PI * 2 - uhjj
                Exit Function
            End If
        End If

        If delt1 < 0 Then

            If Math.Abs(delt2) < presnost Then
                uhelX = Math.PI
                Exit Function
            End If
            If delt2 > 0 Then
                uhelX = Math.PI - uhjj
                Exit Function
            Else
                uhelX = Math.PI + uhjj
                Exit Function
            End If
        End If

    End Function

End Module
