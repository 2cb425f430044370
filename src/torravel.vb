''' <summary>
''' Draws a fixed drawing-sheet border and title block onto a given Graphics, with labels, a
''' tolerance table and values supplied beforehand. Callers first push strings through materialcsv
''' and txtnum into two Shared lists, then call doframe, which reads them by position: material
''' items 0 and 1, and number items 0, 1, 2 and 7. Every layout coordinate is in sheet units
''' multiplied by PIX_SIZE. doframe empties both lists in its Finally block, so each drawing needs a
''' fresh round of adds. Because the lists are Shared, items added through any instance feed the
''' next doframe call on every instance.
''' </summary>
Public Class torravel
    Const COMPANY_NAME As String = "見本製作所"
    Const ARTICLE_NAME As String = "六角ボルト"
    Const HHM_NAME As String = "HHM"
    ''' <summary>
    ''' Scale from sheet units to drawing units: a coordinate of 243 becomes 243 * 4 = 972.
    ''' </summary>
    Const PIX_SIZE As Decimal = 4
    ''' <summary>
    ''' Shared by every instance and read by index in doframe, so the order of adds decides which
    ''' value lands in which cell.
    ''' </summary>
    Private Shared _materialcsv As New ArrayList()
    Private Shared _txtnum As New ArrayList()
    ''' <summary>
    ''' Needs at least 2 material items and 8 number items, and number items 0, 1 and 7 must convert
    ''' with CDec. Otherwise an exception leaves the method after the lists are cleared, because
    ''' there is no Catch.
    ''' </summary>
    Sub doframe(ByVal g As Graphics)
        Try
        Dim pixsize As Decimal = PIX_SIZE
        Dim pen As New Pen(Color.Black, 1)
        Dim pen2 As New Pen(Color.Black, 2)
        Dim pen3 As New Pen(Color.Black, 3)
        ' The pens and font sizes are handed to plan in a fixed order, so pen2 is the second one
        ' registered.
        Dim pln As New plan
        pln.pens(pen)
        pln.pens(pen2)
        pln.pens(pen3)

        Dim companyframes As Decimal = 20
        Dim companynames As Decimal = 16
        Dim font3size As Decimal = 12
        Dim fontksize As Decimal = 9

        pln.fontsizes(companyframes)
        pln.fontsizes(companynames)
        pln.fontsizes(font3size)
        pln.fontsizes(fontksize)

        pln.fontname = "ＭＳ Ｐゴシック"

        pln.fontstyle = FontStyle.Bold

        ' Outer border from (12,12) to (198,285) in sheet units, which is 48,48 to 792,1140 after
        ' scaling. The heavy line at 243 marks the top of the title block.
        g.DrawRectangle(pen3, (12 * pixsize), (12 * pixsize), _
                     (186 * pixsize), (273 * pixsize))
        g.DrawLine(pen3, (12 * pixsize), (243 * pixsize), (198 * pixsize), (243 * pixsize))

        g.DrawLine(pen2, (68 * pixsize), (254 * pixsize), (198 * pixsize), (254 * pixsize))
        g.DrawLine(pen2, (68 * pixsize), (265 * pixsize), (198 * pixsize), (265 * pixsize))
        g.DrawLine(pen2, (68 * pixsize), (275 * pixsize), (198 * pixsize), (275 * pixsize))
        ' Left-column rules every 6 units from 249 to 279 make seven rows, one header and six
        ' ranges, matching the text rows drawn at 244, 250 … 280.
        g.DrawLine(pen2, (12 * pixsize), (249 * pixsize), (68 * pixsize), (249 * pixsize))
        g.DrawLine(pen2, (12 * pixsize), (255 * pixsize), (68 * pixsize), (255 * pixsize))
        g.DrawLine(pen2, (12 * pixsize), (261 * pixsize), (68 * pixsize), (261 * pixsize))
        g.DrawLine(pen2, (12 * pixsize), (267 * pixsize), (68 * pixsize), (267 * pixsize))
        g.DrawLine(pen2, (12 * pixsize), (273 * pixsize), (68 * pixsize), (273 * pixsize))
        g.DrawLine(pen2, (12 * pixsize), (279 * pixsize), (68 * pixsize), (279 * pixsize))
        ' The vertical rules at 54, 68, 126 and 162 split the title block into the range,
        ' tolerance, material, method/number and scale/drafter columns.
        g.DrawLine(pen2, (162 * pixsize), (243 * pixsize), (162 * pixsize), (265 * pixsize))
        g.DrawLine(pen2, (126 * pixsize), (243 * pixsize), (126 * pixsize), (285 * pixsize))
        g.DrawLine(pen3, (68 * pixsize), (243 * pixsize), (68 * pixsize), (285 * pixsize))
        g.DrawLine(pen2, (54 * pixsize), (243 * pixsize), (54 * pixsize), (285 * pixsize))

        Dim mincho As Font
        mincho = New Font("ＭＳ 明朝", 50, FontStyle.Regular)
        g.DrawString("▽", mincho, Brushes.Black, _
                    (160 * pixsize), (25 * pixsize))

        Dim companyname As Font

        companyname = New Font("ＭＳ Ｐゴシック", companynames, FontStyle.Bold)

        Dim companyframe As Font

        companyframe = New Font("ＭＳ Ｐゴシック", companyframes, FontStyle.Bold)

        Dim font3 As Font

        font3 = New Font("ＭＳ Ｐゴシック", font3size, _
                         FontStyle.Bold)

        Dim fontk As Font

        fontk = New Font("ＭＳ Ｐゴシック", fontksize, _
                          FontStyle.Bold)

        g.DrawString("寸法区分", font3, Brushes.Black, _
                     (23 * pixsize), (244 * pixsize))
        g.DrawString("   　0.5以上　  　 6以下", font3, Brushes.Black, _
                    (11.5 * pixsize), (250 * pixsize))
        g.DrawString("     6を超え    　30以下", font3, Brushes.Black, _
                    (11.5 * pixsize), (256 * pixsize))
        g.DrawString("   30を超え     120以下", font3, Brushes.Black, _
                    (11.5 * pixsize), (262 * pixsize))
        g.DrawString(" 120を超え　   315以下", font3, Brushes.Black, _
                    (11.5 * pixsize), (268 * pixsize))
        g.DrawString(" 315を超え　 1000以下", font3, Brushes.Black, _
                   (11.5 * pixsize), (274 * pixsize))
        g.DrawString("1000を超え   2000以下", font3, Brushes.Black, _
                  (11.5 * pixsize), (280 * pixsize))
        g.DrawString("許容差", font3, Brushes.Black, _
                  (54 * pixsize), (244 * pixsize))
        g.DrawString("±0.1", font3, Brushes.Black, _
                  (55 * pixsize), (250 * pixsize))
        g.DrawString("±0.2", font3, Brushes.Black, _
                  (55 * pixsize), (256 * pixsize))
        g.DrawString("±0.3", font3, Brushes.Black, _
                  (55 * pixsize), (262 * pixsize))
        g.DrawString("±0.5", font3, Brushes.Black, _
                  (55 * pixsize), (268 * pixsize))
        g.DrawString("±0.8", font3, Brushes.Black, _
                  (55 * pixsize), (274 * pixsize))
        g.DrawString("±1.2", font3, Brushes.Black, _
                  (55 * pixsize), (280 * pixsize))

        g.DrawString("材質", font3, Brushes.Black, _
                  (69 * pixsize), (244 * pixsize))
        g.DrawString("熱処理　硬度", font3, Brushes.Black, _
                  (69 * pixsize), (255 * pixsize))
        g.DrawString("表面処理", font3, Brushes.Black, _
                  (69 * pixsize), (265 * pixsize))
        g.DrawString("図法", font3, Brushes.Black, _
                  (127 * pixsize), (244 * pixsize))
        g.DrawString("承認", font3, Brushes.Black, _
                  (127 * pixsize), (255 * pixsize))
        g.DrawString("図番", font3, Brushes.Black, _
          (127 * pixsize), (265 * pixsize))
        g.DrawString("品名", font3, Brushes.Black, _
          (127 * pixsize), (275 * pixsize))
        g.DrawString("尺度", font3, Brushes.Black, _
          (162 * pixsize), (244 * pixsize))
        g.DrawString("製図", font3, Brushes.Black, _
                   (162 * pixsize), (255 * pixsize))

        g.DrawString(COMPANY_NAME, companyname, Brushes.Black, _
                 (69 * pixsize), (278 * pixsize))
        g.DrawString("三角法", companyframe, Brushes.Black, _
                (135 * pixsize), (246 * pixsize))
        g.DrawString(ARTICLE_NAME, companyframe, Brushes.Black, _
               (135 * pixsize), (277 * pixsize))
        ' The first material item goes in the large material cell, and the second goes in the
        ' heat-treatment/hardness row below it.
        g.DrawString(_materialcsv(0), companyframe, Brushes.Black, _
                     (80 * pixsize), (246 * pixsize))

        g.DrawString(_materialcsv(1), font3, Brushes.Black, _
                (71 * pixsize), (260 * pixsize))
        Dim framesize As Decimal
        ' The scale is the eighth number divided by the pixel size, so "8" prints as "2/1".
        framesize = CDec(_txtnum(7)) / pixsize
        g.DrawString(framesize & "/1", companyframe, Brushes.Black, _
     (175 * pixsize), (246 * pixsize))
        Dim number As String
        ' Pads the first number to two characters by checking its numeric value and then prefixing
        ' the original text, so "5" becomes "05" and "12" stays "12".
        If 10 > CDec(_txtnum(0)) Then
            number = "0" & _txtnum(0)
        ElseIf CDec(_txtnum(0)) >= 10 Then
            number = _txtnum(0)
        End If


        Dim idnumber As String
        ' The third number item is only upper-cased and never parsed, so it may hold letters.
        idnumber = UCase(_txtnum(2))


        Dim strid As String

        ' Pads the second number to three characters: 7 gives "007", 42 gives "042", and 123 stays
        ' "123". Every Decimal value falls into exactly one branch, so the drawing number is
        ' always printed. For example, items "5", "42", "ab" print "HHM05X042AB" in the
        ' drawing-number cell.
        If 10 > CDec(_txtnum(1)) Then

            strid = "00" & _txtnum(1)
            g.DrawString(HHM_NAME & number & "X" + strid + idnumber, companyframe, _
                         Brushes.Black, _
                         (136 * pixsize), (267 * pixsize))

        ElseIf 100 > CDec(_txtnum(1)) AndAlso CDec(_txtnum(1)) >= 10 Then

            strid = "0" & _txtnum(1)
            g.DrawString(HHM_NAME & number & "X" + strid + idnumber, companyframe, _
                         Brushes.Black, _
                         (136 * pixsize), (267 * pixsize))

        ElseIf CDec(_txtnum(1)) >= 100 Then

            strid = _txtnum(1)
            g.DrawString(HHM_NAME & number & "X" + strid + idnumber, companyframe, _
                         Brushes.Black, _
                         (136 * pixsize), (267 * pixsize))

        End If

        ' Fonts are created on each call and released here once all text is drawn.
        mincho.Dispose()
        companyname.Dispose()
        companyframe.Dispose()
        font3.Dispose()
        fontk.Dispose()
        ' pen2 stays undisposed, because plan draws with it as _pens(1) after this call.
        pen.Dispose()
        pen3.Dispose()
        Finally
        ' The lists are emptied after drawing, and also when an item cannot be read. The next
        ' call needs every item added again in the same order, because doframe reads them by
        ' position.
        _txtnum.Clear()
        _materialcsv.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Appends one material value. The first call fills the material cell and the second fills the
    ''' hardness row.
    ''' </summary>
    Sub materialcsv(ByVal item As String)
        _materialcsv.Add(item)
    End Sub

    ''' <summary>
    ''' Appends one number value. Positions 0, 1 and 2 build the drawing number and position 7 sets
    ''' the scale, so eight adds are needed before doframe.
    ''' </summary>
    Sub txtnum(ByVal item As String)
        _txtnum.Add(item)
    End Sub
End Class
