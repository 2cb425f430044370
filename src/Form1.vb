Public Class Form1
    ''' <summary>
    ''' The rows of the three tables, each a String array of its fields.
    ''' </summary>
    Private _hexmili1 As ArrayList
    Private _hexmili2 As ArrayList
    Private _material As ArrayList

    ''' <summary>
    ''' Reads a table beside the exe: one row a line, fields split at commas, no header.
    ''' </summary>
    Private Function readcsv(ByVal name As String) As ArrayList
        Dim rows As New ArrayList
        For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name))
            rows.Add(line.Split(","c))
        Next
        Return rows
    End Function

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        _hexmili1 = readcsv("hexmili1.csv")
        _hexmili2 = readcsv("hexmili2.csv")
        _material = readcsv("material.csv")
        For Each row As String() In _hexmili1
            cmbsize.Items.Add(row(0))
        Next
        For Each row As String() In _material
            cmbmaterial.Items.Add(row(0))
        Next
        cmbsize.SelectedIndex = 0
        cmbmaterial.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Queues the items in the order that doframe and doplan read them, then draws the sheet.
    ''' Items 3 and 4 are read by neither class and stay empty so that the later ones keep
    ''' their indexes.
    ''' </summary>
    Private Sub btndraw_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndraw.Click
        Dim frame As New torravel
        Dim pln As New plan
        Dim hex1 As String() = _hexmili1(cmbsize.SelectedIndex)
        Dim items As String() = {Mid(hex1(0), 2), txtlength.Text, txtid.Text, "", "", _
                                 txtend.Text, txtside.Text, txtscale.Text, txtnudge1.Text, txtnudge2.Text}

        For Each item As String In items
            frame.txtnum(item)
        Next
        For Each item As String In _material(cmbmaterial.SelectedIndex)
            frame.materialcsv(item)
        Next

        ' The A4 sheet is 210 x 297 sheet units at 4 px each. doplan disposes the Graphics.
        Dim sheet As New Bitmap(840, 1188)
        Dim g As Graphics = Graphics.FromImage(sheet)
        g.Clear(Color.White)
        frame.doframe(g)
        ' plan's items are queued only once doframe has returned, so a number that doframe
        ' cannot read leaves none of them behind for the next click.
        For Each item As String In items
            pln.txtnum(item)
        Next
        For Each item As String In hex1
            pln.hexmili1(item)
        Next
        For Each row As String() In _hexmili2
            If row(0) = hex1(0) Then
                For Each item As String In row
                    pln.hexmili2(item)
                Next
            End If
        Next
        pln.doplan(g)
        picsheet.Image = sheet
    End Sub
End Class
