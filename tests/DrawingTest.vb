''' <summary>
''' Draws the A4 sheet as Form1 does and reads the result off its pixels. One class, so that
''' the tests, which share the Shared lists of torravel and plan, run one after another.
''' </summary>
Public Class DrawingTest
    Private Function drawsheet(ByVal length As String) As Bitmap
        Dim frame As New torravel
        Dim pln As New plan
        For Each item As String In New String() {"8", length, "a", "", "", "25", "45", "8", "0", "0"}
            frame.txtnum(item)
            pln.txtnum(item)
        Next
        frame.materialcsv("S45C")
        frame.materialcsv("")
        For Each item As String In "M8,1.25,8,0,-0.22,5.3,±0.15,13,0,-0.27,14.38,11.63,0.4,,1.25".Split(","c)
            pln.hexmili1(item)
        Next
        pln.hexmili2("M8")
        pln.hexmili2("22")
        Dim sheet As New Bitmap(840, 1188)
        Dim g As Graphics = Graphics.FromImage(sheet)
        g.Clear(Color.White)
        frame.doframe(g)
        pln.doplan(g)
        Return sheet
    End Function

    ''' <summary>
    ''' True when the text, drawn alone in the drawing's bold font at (x, y), has every inked
    ''' pixel at least as dark on the sheet. Lines crossing the text do not matter.
    ''' </summary>
    Private Function hastext(ByVal sheet As Bitmap, ByVal text As String, ByVal size As Single, _
                             ByVal x As Single, ByVal y As Single) As Boolean
        Dim alone As New Bitmap(840, 1188)
        Dim g As Graphics = Graphics.FromImage(alone)
        g.Clear(Color.White)
        g.DrawString(text, New Font("ＭＳ Ｐゴシック", size, FontStyle.Bold), Brushes.Black, x, y)
        g.Dispose()
        Dim ink As Integer = 0
        For i As Integer = CInt(x) To Math.Min(839, CInt(x) + 200)
            For j As Integer = CInt(y) To CInt(y) + 50
                If alone.GetPixel(i, j).R < 255 Then
                    ink += 1
                    If sheet.GetPixel(i, j).R > alone.GetPixel(i, j).R Then Return False
                End If
            Next
        Next
        Return ink > 0
    End Function

    Private Function dark(ByVal sheet As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        Return sheet.GetPixel(x, y).R < 128
    End Function

    <Fact>
    Public Sub TitleBlockPadsDrawingNumberAndPrintsScale()
        Dim sheet As Bitmap = drawsheet("45")
        Assert.True(hastext(sheet, "HHM08X045A", 20, 544, 1068))
        Assert.True(hastext(sheet, "2/1", 20, 700, 984))
        Assert.True(hastext(drawsheet("5"), "HHM08X005A", 20, 544, 1068))
        Assert.True(hastext(drawsheet("120"), "HHM08X120A", 20, 544, 1068))
    End Sub

    <Fact>
    Public Sub BoltThreadShankBreakAndTolerance()
        ' M8 has thread length 22 and chamfer 1.25: 25 is under 22 + 2.5 chamfers, 26 over
        ' 22 + 3 chamfers. The labels' places follow doplan at scale 8.
        Dim full As Bitmap = drawsheet("25")
        Assert.True(hastext(full, "全ネジ", 12, 506.4, 208))
        Assert.True(hastext(full, "±0.5", 9, 498.4, 289.48))

        Dim shank As Bitmap = drawsheet("26")
        Assert.False(hastext(shank, "全ネジ", 12, 510.4, 208))
        Assert.True(hastext(shank, "22", 12, 492.4, 340))
        Assert.True(hastext(shank, "+3", 9, 520.4, 332))

        Dim middle As Bitmap = drawsheet("80")
        Assert.True(hastext(middle, "±0.7", 9, 718.4, 289.48))
        Assert.False(dark(middle, 599, 480))

        ' Over 100 the shank is drawn 100 long and crossed by two break lines.
        Dim longer As Bitmap = drawsheet("150")
        Assert.True(hastext(longer, "±0.9", 9, 806.4, 289.48))
        Assert.True(dark(longer, 679, 480))
        Assert.True(dark(longer, 669, 480))
    End Sub

    <Fact>
    Public Sub FormDrawsFrameAndBolt()
        Dim form As New Form1
        form.Show()
        CType(form.Controls.Find("cmbsize", True)(0), ComboBox).SelectedItem = "M8"
        CType(form.Controls.Find("cmbmaterial", True)(0), ComboBox).SelectedIndex = 1
        Dim draw As Button = CType(form.Controls.Find("btndraw", True)(0), Button)
        ' A number that doplan, then one that doframe, cannot read leaves no items behind.
        form.Controls.Find("txtend", True)(0).Text = "x"
        Assert.Throws(Of InvalidCastException)(Sub() draw.PerformClick())
        form.Controls.Find("txtend", True)(0).Text = "25"
        form.Controls.Find("txtlength", True)(0).Text = "4a"
        Assert.Throws(Of InvalidCastException)(Sub() draw.PerformClick())
        form.Controls.Find("txtlength", True)(0).Text = "45"
        draw.PerformClick()
        Dim sheet As Bitmap = CType(form.Controls.Find("picsheet", True)(0), PictureBox).Image
        form.Close()
        Assert.True(dark(sheet, 48, 600))
        Assert.True(hastext(sheet, "HHM08X045A", 20, 544, 1068))
        Assert.True(dark(sheet, 500, 448))
        Assert.True(hastext(sheet, "22", 12, 644.4, 340))
        Assert.True(dark(sheet, 148, 480))
    End Sub
End Class
