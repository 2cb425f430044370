''' <summary>
''' Draws a dimensioned technical drawing onto a Graphics, all at horizontal centre line y = 480: a
''' side profile built from lines and arcs, an end view made of a hexagon and a circle, and then
''' dimension lines, leaders and text labels. Callers first fill the Shared lists in index order
''' through txtnum, hexmili1, hexmili2, pens and fontsizes, and set fontname and fontstyle, before
''' they call doplan. doplan reads every value by fixed index and scales lengths by _txtnum(7). The
''' fields hl, r1, r2 and dkp are set in doplan before aend and asnd read them. Because the lists
''' are Shared, every instance draws from and clears the same data.
''' </summary>
Public Class plan

    ''' <summary>
    ''' Seed for sizpix and txtpix, and the multiplier that turns the base row 120 into y = 480.
    ''' </summary>
    Const PIX_SIZE As Decimal = 4 '文字サイズ
    Dim hl As Decimal  '六角のheight
    ''' <summary>
    ''' Radius of the two small profile arcs; set in doplan just before aend reads it.
    ''' </summary>
    Dim r1 As Decimal
    ''' <summary>
    ''' Radius of the middle profile arc; set in doplan just before asnd reads it.
    ''' </summary>
    Dim r2 As Decimal
    ''' <summary>
    ''' Scaled circle diameter from _hexmili1(11); aend reads it, so doplan must assign it before
    ''' that call.
    ''' </summary>
    Dim dkp As Decimal
    ''' <summary>
    ''' sizpix offsets lines and txtpix offsets text; neither is changed in this class, so both stay
    ''' 4.
    ''' </summary>
    Dim sizpix As Decimal = PIX_SIZE '単位pix長さ
    Dim txtpix As Decimal = PIX_SIZE '単位pix文字
    ''' <summary>
    ''' Only entries 0 to 3 are read; the list is never cleared, so later calls to fontsizes append
    ''' past index 3 and do not take effect.
    ''' </summary>
    Private Shared _fontsizes As New ArrayList
    ''' <summary>
    ''' Only index 1 is drawn with, and its start and end caps are changed during doplan.
    ''' </summary>
    Private Shared _pens As New ArrayList
    ''' <summary>
    ''' Items are strings that VB converts on use. Index 1 is the length, 5 and 6 are x positions, 7
    ''' is the scale, 8 and 9 shift labels, and 0 is read by nejians.
    ''' </summary>
    Private Shared _txtnum As New ArrayList '寸法入力
    Private Shared _hexmili1 As New ArrayList
    ''' <summary>
    ''' Only entries 0 and 1 are read, both by nejians.
    ''' </summary>
    Private Shared _hexmili2 As New ArrayList
    Private Shared _fontname As String '図面表示するフォント
    Private Shared _fontstyle As FontStyle '図面表示するフォントスタイル

    ''' <summary>
    ''' Throws if a list is too short or an item is not numeric. With no Catch the exception reaches
    ''' the caller, but Finally still empties the lists.
    ''' </summary>
    Public Sub doplan(ByVal g As Graphics)
        Try
        Dim companyframe As New Font(_fontname, CDec(_fontsizes(0)), _fontstyle)
        Dim companyname As New Font(_fontname, CDec(_fontsizes(1)), _fontstyle)
        Dim font3 As New Font(_fontname, CDec(_fontsizes(2)), _fontstyle)
        Dim fontk As New Font(_fontname, CDec(_fontsizes(3)), _fontstyle)
        Dim y0 As Decimal = 120
        Dim y As Decimal = y0 * PIX_SIZE

        ' Scaled x of the hexagon/circle centre; nbase2 is the scaled x where the side profile
        ' starts.
        Dim nbase As Decimal = _txtnum(5) * _txtnum(7) '左線位置
        Dim nbase2 As Decimal = _txtnum(6) * _txtnum(7) '中心線位置

        Dim MHx As String = _hexmili1(0)
        Dim Hex2 As Decimal = _hexmili1(2) * _txtnum(7)
        Dim shita As String = _hexmili1(3)
        Dim shita2 As String = _hexmili1(4)
        Dim naji As Decimal = _hexmili1(5) * _txtnum(7)
        Dim nejiM2 As String = _hexmili1(6)
        Dim RG As Decimal = _hexmili1(7) * _txtnum(7)
        Dim RG2 As String = _hexmili1(8)
        Dim RG3 As String = _hexmili1(9)
        Dim kj As Decimal = _hexmili1(10) * _txtnum(7)
        dkp = _hexmili1(11) * _txtnum(7)
        Dim nejiR As String = _hexmili1(12)
        Dim C As Decimal = _hexmili1(14) * _txtnum(7)

        Dim n7 As Decimal
        Dim n As Decimal
        Dim rX As Decimal
        Dim n2 As Decimal

        Dim n55 As Decimal '30度外接半径
        Dim B1 As Decimal
        Dim B2 As Decimal
        Dim C2 As Decimal
        Dim A2 As Decimal
        Dim tapY As Decimal
        Dim tapX As Decimal
        Dim rY As Decimal
        Dim leadX As Decimal

        B1 = 577 / 1000


        ' The profile widens from dkp at nbase2 to kj at B2. B2 is the horizontal run of that
        ' slant: (kj/2 − dkp/2)·0.577. For example, kj = 20 and dkp = 16 give B2 = nbase2 + 1.154.
        g.DrawLine(_pens(1), nbase2 + naji, y - kj / 2, nbase2 + naji, y + kj / 2)
        g.DrawLine(_pens(1), nbase2, y - dkp / 2, nbase2, y + dkp / 2)
        B2 = nbase2 + (kj / 2 - dkp / 2) * B1
        g.DrawLine(_pens(1), nbase2, (y - dkp / 2), B2, (y - kj / 2))
        g.DrawLine(_pens(1), nbase2, (y + dkp / 2), B2, (y + kj / 2))
        g.DrawLine(_pens(1), B2, (y - kj / 2), nbase2 + naji, y - kj / 2)
        g.DrawLine(_pens(1), B2, (y + kj / 2), nbase2 + naji, y + kj / 2)


        ' hl is both the hexagon flat height and the gap between the inner horizontal profile
        ' lines.
        hl = RG * B1
        g.DrawLine(_pens(1), B2, (y - hl / 2), nbase2 + naji, y - hl / 2)
        g.DrawLine(_pens(1), B2, (y + hl / 2), nbase2 + naji, y + hl / 2)

        ' Same horizontal depth as B2 − nbase2; it serves as the arc sagitta below.
        n55 = (kj / 2 - dkp / 2) * B1

        n2 = ((dkp / 2 - hl / 2) * 2)
        ' Radius from a chord and its sagitta: r = c²/(8h) + h/2. With n2 = 4 and n55 = 1, r1 =
        ' 16/8/1 + 0.5 = 2.5. If kj equals dkp, n55 is 0 and the Decimal division throws.
        r1 = ((n2 * n2) / 8) / n55 + n55 / 2
        Dim seta_end As Decimal = aend()

        ' Each bounding box starts at x = nbase2, so the arc touches the profile start. The upper
        ' arc ends at 180° and the lower arc starts there.
        g.DrawArc(_pens(1), nbase2, (y - dkp / 2) - r1, r1 * 2, r1 * 2, 180 - seta_end, seta_end)

        g.DrawArc(_pens(1), nbase2, (y + dkp / 2) - r1, r1 * 2, r1 * 2, 180, seta_end)

        r2 = ((hl * hl) / 8) / n55 + n55 / 2
        Dim seta_end2 As Decimal = asnd()
        ' Sweeps 2·seta_end2 centred on 180°, so this arc is symmetric about y across the height
        ' hl.
        g.DrawArc(_pens(1), nbase2, (y - r2), r2 * 2, r2 * 2, 180 - seta_end2, seta_end2 * 2)

        ' Visible shank length, capped at 100 before scaling. For example, _txtnum(1) = 150 and
        ' _txtnum(7) = 2 give n = 200.
        n = (CDec(_txtnum(1)) * CDec(_txtnum(7)))
        If CDec(_txtnum(1)) > 100 Then n = 100 * CDec(_txtnum(7))
        g.DrawLine(_pens(1), nbase2 + naji, y - Hex2 / 2, nbase2 + naji + n - C, y - Hex2 / 2)
        g.DrawLine(_pens(1), nbase2 + naji, y + Hex2 / 2, nbase2 + naji + n - C, y + Hex2 / 2)
        ' Together with the next three lines this closes the far end with a C chamfer on both
        ' corners.
        g.DrawLine(_pens(1), nbase2 + naji + n, y - Hex2 / 2 + C, nbase2 + naji + n, y + Hex2 / 2 - C)

        g.DrawLine(_pens(1), nbase2 + naji + n - C, y - Hex2 / 2, nbase2 + naji + n, y - Hex2 / 2 + C)
        g.DrawLine(_pens(1), nbase2 + naji + n - C, y + Hex2 / 2, nbase2 + naji + n, y + Hex2 / 2 - C)

        g.DrawLine(_pens(1), nbase2 + naji + n - C, y - Hex2 / 2, nbase2 + naji + n - C, y + Hex2 / 2)

        Dim nejiA As String = nejians()


        ' nejians returns a string, and the implicit conversion makes it the numeric thread length
        ' a. mori is a in drawing units.
        Dim a As Decimal = nejiA
        Dim mori As Decimal = a * CDec(_txtnum(7))

        If CDec(_txtnum(1)) > 100 Then

            ' Only for capped lengths: two parallel slanted strokes, 3C to 5C left of the middle
            ' of the unthreaded part.
            g.DrawLine(_pens(1), nbase2 + naji + ((n - mori) / 2) - 4 * C, y - Hex2 / 2, nbase2 + naji + ((n - mori) / 2) - (3 * C), y + Hex2 / 2)
            g.DrawLine(_pens(1), nbase2 + naji + ((n - mori) / 2) - 5 * C, y - Hex2 / 2, nbase2 + naji + ((n - mori) / 2) - (4 * C), y + Hex2 / 2)

        End If


        ' Compares unscaled values. For example, a = 20 and C = 1 set a threshold of 22.5. Below
        ' it the thread lines stop at n − mori + C and bevel outward to n − mori; otherwise they
        ' stop at n − mori − C and bevel to n − mori − 2C.
        If CDec(_txtnum(1)) < a + (2.5 * CDec(_hexmili1(14))) Then

            g.DrawLine(_pens(1), nbase2 + naji + n, y - Hex2 / 2 + C, nbase2 + naji + n - mori + C, y - Hex2 / 2 + C) '面取り
            g.DrawLine(_pens(1), nbase2 + naji + n, y + Hex2 / 2 - C, nbase2 + naji + n - mori + C, y + Hex2 / 2 - C)
            g.DrawLine(_pens(1), nbase2 + naji + n - mori + C, y - Hex2 / 2 + C, nbase2 + naji + n - mori, y - Hex2 / 2)
            g.DrawLine(_pens(1), nbase2 + naji + n - mori + C, y + Hex2 / 2 - C, nbase2 + naji + n - mori, y + Hex2 / 2)
            g.DrawLine(_pens(1), nbase2 + naji + n - mori + C, y - Hex2 / 2 + C, nbase2 + naji + n - mori + C, y + Hex2 / 2 - C)

        Else
            g.DrawLine(_pens(1), nbase2 + naji + n, y - Hex2 / 2 + C, nbase2 + naji + n - mori - C, y - Hex2 / 2 + C) '面取り
            g.DrawLine(_pens(1), nbase2 + naji + n, y + Hex2 / 2 - C, nbase2 + naji + n - mori - C, y + Hex2 / 2 - C)
            g.DrawLine(_pens(1), nbase2 + naji + n - mori - C, y - Hex2 / 2 + C, nbase2 + naji + n - mori - 2 * C, y - Hex2 / 2)
            g.DrawLine(_pens(1), nbase2 + naji + n - mori - C, y + Hex2 / 2 - C, nbase2 + naji + n - mori - 2 * C, y + Hex2 / 2)
            g.DrawLine(_pens(1), nbase2 + naji + n - mori - C, y - Hex2 / 2 + C, nbase2 + naji + n - mori - C, y + Hex2 / 2 - C)
        End If

        ' End view: a circle of diameter dkp centred on (nbase, y).
        g.DrawEllipse(_pens(1), nbase - dkp / 2, y - dkp / 2, dkp, dkp)

        ' Seven points, the last repeating the first. Vertices sit at ±RG/2 across and ±hl/2 high,
        ' with tips at ±kj/2 on the vertical axis.
        Dim pn(6) As Point
        pn(0) = New Point(nbase, y - kj / 2) '左上
        pn(1) = New Point(nbase + RG / 2, y - hl / 2) '右上
        pn(2) = New Point(nbase + RG / 2, y + hl / 2) '右下
        pn(3) = New Point(nbase, y + kj / 2) '左下
        pn(4) = New Point(nbase - RG / 2, y + hl / 2) '左下
        pn(5) = New Point(nbase - RG / 2, y - hl / 2) '左上
        pn(6) = New Point(nbase, y - kj / 2) '左上

        g.DrawPolygon(_pens(1), pn)

        ' Extension lines rise from the profile for the dimension lines drawn later.
        g.DrawLine(_pens(1), nbase2 + naji + n, y - Hex2 / 2 + C, nbase2 + naji + n, y - dkp / 2 - 44 * sizpix) 'M12
        g.DrawLine(_pens(1), nbase2, y - dkp / 2, nbase2, y - dkp / 2 - 44 * sizpix) 'M10
        g.DrawLine(_pens(1), nbase2 + naji, y - kj / 2, nbase2 + naji, y - kj / 2 - 31 * sizpix) 'M10
        ' This limit (a + 3C) is stricter than the full-thread test (a + 2.5C). With a = 20 and C
        ' = 1, a length of 22.7 gets neither the thread-length dimension nor the full-thread
        ' label.
        If CDec(_txtnum(1)) > a + 3 * CDec(_hexmili1(14)) Then
            g.DrawLine(_pens(1), nbase2 + naji + n - mori - C, y - Hex2 / 2, nbase2 + naji + n - mori - C, y - Hex2 / 2 - 24 * sizpix) 'M24
        End If


        ' 30度
        g.DrawLine(_pens(1), nbase2, y - dkp / 2, nbase2 - 10 * sizpix, y - dkp / 2)
        g.DrawLine(_pens(1), nbase2, y + dkp / 2, nbase2 - 10 * sizpix, y + dkp / 2)
        C2 = Math.Tan(Math.PI / 6) '30度
        g.DrawLine(_pens(1), nbase2, y + dkp / 2, nbase2, y + dkp / 2 + 15 * sizpix)
        ' The vertical line and this line, slanted by tan 30°, form the two legs of the 30° angle
        ' dimension.
        g.DrawLine(_pens(1), nbase2, y + dkp / 2, nbase2 + C2 * (15 * sizpix), y + dkp / 2 + 15 * sizpix)

        g.DrawLine(_pens(1), nbase + RG / 2, y - hl / 2, nbase + RG / 2, y - hl / 2 - 17 * sizpix)
        g.DrawLine(_pens(1), nbase - RG / 2, y - hl / 2, nbase - RG / 2, y - hl / 2 - 17 * sizpix)


        ' The caps are set on the Pen object the caller added, so from here on lines get arrows at
        ' both ends, and the caps stay on that object after doplan.
        _pens(1).CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(3, 3)
        _pens(1).CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(3, 3)
        A2 = 10 * sizpix

        ' Arc from 60° to 90° of radius A2 around the lower dkp corner, spanning the two legs
        ' drawn above.
        g.DrawArc(_pens(1), nbase2 - A2, y + dkp / 2 - A2, A2 * 2, A2 * 2, 60, 30)

        g.DrawLine(_pens(1), nbase2, y - Hex2 / 2 - 46 * sizpix, nbase2 + naji + n, y - Hex2 / 2 - 46 * sizpix)
        g.DrawLine(_pens(1), nbase2, y - dkp / 2 - 32 * sizpix, nbase2 + naji, y - dkp / 2 - 32 * sizpix) 'B
        g.DrawLine(_pens(1), nbase2 + naji, y - dkp / 2 - 32 * sizpix, nbase2 + naji + n, y - dkp / 2 - 32 * sizpix)
        g.DrawLine(_pens(1), nbase2 - 8 * sizpix, y - dkp / 2, nbase2 - 8 * sizpix, y + dkp / 2)


        If CDec(_txtnum(1)) > a + 3 * CDec(_hexmili1(14)) Then
            g.DrawLine(_pens(1), nbase2 + naji + n - mori - C, y - Hex2 / 2 - 23 * sizpix, nbase2 + naji + n, y - Hex2 / 2 - 23 * sizpix) 'B'
        End If
        If CDec(_txtnum(1)) > a + 3 * CDec(_hexmili1(14)) Then
            g.DrawLine(_pens(1), nbase2 + naji + ((n - mori) / 2) - C, y - Hex2 / 2, nbase2 + naji + ((n - mori) / 2) - C, y + Hex2 / 2) 'D'
        End If
        g.DrawLine(_pens(1), nbase + RG / 2, y - hl / 2 - 16 * sizpix, nbase - RG / 2, y - hl / 2 - 16 * sizpix) 'RD


        ' From here lines carry only a start arrow, for leaders.
        _pens(1).CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(3, 3)
        _pens(1).CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(0, 0)
        ' n2 is reused as a leader offset at 60°. With sizpix = 4 the offsets are 20 across and
        ' about 34.6 up.
        n2 = 10 * Math.Cos(Math.PI / 3) * sizpix
        n7 = 10 * Math.Sin(Math.PI / 3) * sizpix
        g.DrawLine(_pens(1), nbase2 + naji + n, y - Hex2 / 2 + C, nbase2 + naji + n + n2, y - Hex2 / 2 - n7) '緑線

        tapY = 4 * txtpix
        tapX = tapY * Math.Tan(Math.PI / 6)
        g.DrawLine(_pens(1), nbase2 + naji + n - 2 * C, y + Hex2 / 2, nbase2 + naji + n - 2 * C + tapX, y + Hex2 / 2 + tapY) 'TAP生成



        rX = 8 * Math.Sin(Math.PI / 6) * sizpix
        rY = 8 * Math.Cos(Math.PI / 6) * sizpix
        g.DrawLine(_pens(1), nbase2 + naji, y + Hex2 / 2, nbase2 + naji + rX, y + Hex2 / 2 + rY) 'R
        ' n55 is reused as a half-chamfer offset for the diameter leader.
        n55 = 0.5 * C
        leadX = 30 * txtpix * Math.Tan(Math.PI / 6)
        If CDec(_txtnum(1)) > a + 3 * CDec(_hexmili1(14)) Then
            g.DrawLine(_pens(1), nbase2 + naji + ((n - mori) / 2) - C, y + Hex2 / 2, nbase2 + naji + ((n - mori) / 2) + n55 + leadX, y + Hex2 / 2 + 15 * txtpix)
            ' _pens(1) is replaced with a plain pen, so the horizontal underline under the Φ
            ' label has no arrows. This happens only inside this branch.
            _pens(1) = New Pen(Color.Black, 2)

            g.DrawLine(_pens(1), nbase2 + naji + ((n - mori) / 2) + n55 + leadX, y + Hex2 / 2 + 15 * txtpix, nbase2 + naji + ((n - mori) / 2) + n55 + leadX + 20 * txtpix, y + Hex2 / 2 + 15 * txtpix)
            _pens(1).Dispose()
        End If
        g.DrawString("30°", font3, Brushes.Black, nbase2, y + dkp / 2 + 11 * txtpix)

        ' Shows the true sum _txtnum(1) + _hexmili1(5) even when n was capped at 100.
        g.DrawString("(" & (CDec(_txtnum(1)) + CDec(_hexmili1(5))) & ")", font3, Brushes.Black, (nbase2 + naji + n + nbase2) / 2 - 4 * txtpix, y - Hex2 / 2 - 50 * sizpix)
        g.DrawString(_hexmili1(5), font3, Brushes.Black, nbase2 + naji / 2 - 4 * txtpix + CDec(_txtnum(8)) * txtpix, y - dkp / 2 - 38 * txtpix)
        g.DrawString(nejiM2, fontk, Brushes.Black, nbase2 + naji / 2 + 0.5 * txtpix + CDec(_txtnum(8)) * txtpix, y - dkp / 2 - 39 * txtpix)

        g.DrawString(CStr(CDec(_txtnum(1))), font3, Brushes.Black, nbase2 + naji + n / 2 - 6 * txtpix, y - dkp / 2 - 36 * txtpix)

        ' Moves the tolerance text 4 px left below 100 and 4 px right from 100 on.
        Dim Fxx As Decimal
        If CDec(_txtnum(1)) < 100 Then
            Fxx = -1 * txtpix
        ElseIf CDec(_txtnum(1)) >= 100 Then
            Fxx = 1 * txtpix
        End If

        ' Tolerance depends on the length band. For example, 80 gives ±0.7, and lengths above 250
        ' get no tolerance text.
        If CDec(_txtnum(1)) <= 50 Then
            g.DrawString("±0.5", fontk, Brushes.Black, nbase2 + naji + n / 2 + Fxx, y - dkp / 2 - 36 * txtpix)
        ElseIf CDec(_txtnum(1)) > 50 AndAlso CDec(_txtnum(1)) <= 120 Then
            g.DrawString("±0.7", fontk, Brushes.Black, nbase2 + naji + n / 2 + Fxx, y - dkp / 2 - 36 * txtpix)
        ElseIf CDec(_txtnum(1)) > 120 AndAlso CDec(_txtnum(1)) <= 250 Then
            g.DrawString("±0.9", fontk, Brushes.Black, nbase2 + naji + n / 2 + Fxx, y - dkp / 2 - 36 * txtpix)
        End If

        ' Uses the same a + 2.5C limit as the thread drawing above.
        If CDec(_txtnum(1)) < a + (2.5 * CDec(_hexmili1(14))) Then
            g.DrawString("全ネジ", font3, Brushes.Black, nbase2 + naji + n / 2 + 1 * txtpix, y - Hex2 / 2 - 60 * sizpix)
        End If
        g.DrawString("Ｃ" & _hexmili1(14), font3, Brushes.Black, nbase2 + naji + n + n2 - 5 * txtpix, y - Hex2 / 2 - n7 - 4 * txtpix)


        If CDec(_txtnum(1)) > a + 3 * CDec(_hexmili1(14)) Then
            g.DrawString(nejiA, font3, Brushes.Black, nbase2 + naji + n - mori / 2 - 3 * C, y - Hex2 / 2 - 23 * sizpix - 4 * txtpix) '3mm
        End If
        If CDec(_txtnum(1)) > a + 3 * CDec(_hexmili1(14)) Then

            ' nejiA is converted implicitly for each comparison. Up to 30 gives +3, up to 50 gives
            ' +4, up to 80 gives +5, and above 80 no tolerance is written.
            If 30 >= nejiA Then
                g.DrawString(" 0", fontk, Brushes.Black, nbase2 + naji + n - mori / 2 + 3 * txtpix - C, y - Hex2 / 2 - 23 * sizpix - 3 * txtpix)
                g.DrawString("+3", fontk, Brushes.Black, nbase2 + naji + n - mori / 2 + 2 * txtpix - C, y - Hex2 / 2 - 23 * sizpix - 6 * txtpix)
            ElseIf nejiA > 30 AndAlso 50 >= nejiA Then
                g.DrawString(" 0", fontk, Brushes.Black, nbase2 + naji + n - mori / 2 + 3 * txtpix - C, y - Hex2 / 2 - 23 * sizpix - 3 * txtpix)
                g.DrawString("+4", fontk, Brushes.Black, nbase2 + naji + n - mori / 2 + 2 * txtpix - C, y - Hex2 / 2 - 23 * sizpix - 6 * txtpix)
            ElseIf nejiA > 50 AndAlso 80 >= nejiA Then
                g.DrawString(" 0", fontk, Brushes.Black, nbase2 + naji + n - mori / 2 + 3 * txtpix - C, y - Hex2 / 2 - 23 * sizpix - 3 * txtpix)
                g.DrawString("+5", fontk, Brushes.Black, nbase2 + naji + n - mori / 2 + 2 * txtpix - C, y - Hex2 / 2 - 23 * sizpix - 6 * txtpix)
            End If

        End If

        g.DrawString("R" & nejiR, font3, Brushes.Black, nbase2 + naji + rX - 2 * txtpix, y + Hex2 / 2 + rY)
        g.DrawString(MHx, font3, Brushes.Black, nbase2 + naji + n - 2 * C + tapX - 3 * txtpix, y + Hex2 / 2 + tapY)

        g.DrawString(_hexmili1(7), font3, Brushes.Black, nbase - 7 * txtpix, y - hl / 2 - 16 * sizpix - 5 * txtpix)
        g.DrawString(RG2, fontk, Brushes.Black, nbase + 1 * txtpix, y - hl / 2 - 16 * sizpix - 7 * txtpix) 'RG2
        g.DrawString(RG3, fontk, Brushes.Black, nbase - 1 * txtpix, y - hl / 2 - 16 * sizpix - 4 * txtpix)

        If CDec(_txtnum(1)) > a + 3 * CDec(_hexmili1(14)) Then
            g.DrawString("Φ" & _hexmili1(2), font3, Brushes.Black, nbase2 + naji + ((n - mori) / 2) + n55 + leadX, y + Hex2 / 2 + 11 * txtpix)
            g.DrawString(shita, fontk, Brushes.Black, nbase2 + naji + ((n - mori) / 2) + n55 + leadX + 12 * txtpix, y + Hex2 / 2 + 9 * txtpix)
            g.DrawString(shita2, fontk, Brushes.Black, nbase2 + naji + ((n - mori) / 2) + n55 + leadX + 10 * txtpix, y + Hex2 / 2 + 12 * txtpix)
        End If

        ' Moves the origin and then rotates 270°, so the text at (0, 0) reads bottom to top beside
        ' the profile start.
        g.TranslateTransform(nbase2 - 15 * txtpix + CDec(_txtnum(9)) * txtpix, y + 6 * txtpix)
        g.RotateTransform(270)
        g.DrawString("Φ" & _hexmili1(11), font3, Brushes.Black, 0, 0)

        companyframe.Dispose()
        companyname.Dispose()
        font3.Dispose()
        fontk.Dispose()
        ' This disposes the caller's Graphics, and the four lists are emptied, also when an item
        ' cannot be read, so every call needs a fresh Graphics and the data must be loaded again.
        ' _fontsizes is kept, so its first four entries set the fonts on every later call.
        g.Dispose()
        Finally
        ' Runs on success and on failure alike, so callers must load all four lists again before
        ' the next doplan.
        _pens.Clear()
        _txtnum.Clear()
        _hexmili1.Clear()
        _hexmili2.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' When "M" &amp; _txtnum(0) equals _hexmili2(0), returns the smaller of the length and
    ''' _hexmili2(1). For example, a limit of 30 gives 25 for a length of 25 and 30 for a length of
    ''' 40. When the names differ, no Return runs and the function yields Nothing.
    ''' </summary>
    Private Function nejians() As String
        Dim nejiM As String = _txtnum(0)
        Dim nejiM2 As String = _txtnum(1)

        Dim a1 As Decimal = nejiM2

        If "M" & nejiM = _hexmili2(0) Then

            If CDec(_hexmili2(1)) >= a1 Then
                Return a1
            ElseIf 125 >= a1 Then
                Return CDec(_hexmili2(1))
            ElseIf a1 > 125 Then
                Return CDec(_hexmili2(1))
            End If
        End If

    End Function

    ''' <summary>
    ''' Half-angle in degrees of the middle arc, read as asin(half chord / radius). Because r ≥ c/2
    ''' under the chord-sagitta formula, s does not exceed 1 when n55 is positive.
    ''' </summary>
    Private Function asnd() As Decimal
        Dim s As Decimal = ((hl / 2) / r2)
        Return Math.Asin(s) * (180 / Math.PI)
    End Function


    ''' <summary>
    ''' Angle in degrees for the two small arcs, computed from the same formula with chord n2 and
    ''' radius r1.
    ''' </summary>
    Private Function aend() As Decimal
        Dim s As Decimal = ((dkp / 2 - hl / 2) / r1)
        Return Math.Asin(s) * (180 / Math.PI)
    End Function

    ''' <summary>
    ''' Each call appends one item; the order of calls sets the index doplan reads. The same holds
    ''' for the three methods below.
    ''' </summary>
    Public Sub txtnum(ByVal item As String)
        _txtnum.Add(item)
    End Sub

    Public Sub hexmili1(ByVal item As String)
        _hexmili1.Add(item)
    End Sub

    Public Sub hexmili2(ByVal item As String)
        _hexmili2.Add(item)
    End Sub

    Public Sub pens(ByVal item As System.Drawing.Pen)
        _pens.Add(item)
    End Sub

    ''' <summary>
    ''' Entries are strings converted by CDec when the fonts are built.
    ''' </summary>
    Public Sub fontsizes(ByVal item As String)
        _fontsizes.Add(item)
    End Sub

    Public Property fontname() As String
        Get
            Return _fontname
        End Get
        Set(ByVal value As String)
            _fontname = value
        End Set
    End Property
    Public Property fontstyle() As FontStyle
        Get
            Return _fontstyle
        End Get
        Set(ByVal value As FontStyle)
            _fontstyle = value
        End Set
    End Property


End Class
