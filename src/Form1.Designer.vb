<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblsize = New System.Windows.Forms.Label
        Me.cmbsize = New System.Windows.Forms.ComboBox
        Me.lbllength = New System.Windows.Forms.Label
        Me.txtlength = New System.Windows.Forms.TextBox
        Me.lblid = New System.Windows.Forms.Label
        Me.txtid = New System.Windows.Forms.TextBox
        Me.lblscale = New System.Windows.Forms.Label
        Me.txtscale = New System.Windows.Forms.TextBox
        Me.lblend = New System.Windows.Forms.Label
        Me.txtend = New System.Windows.Forms.TextBox
        Me.lblside = New System.Windows.Forms.Label
        Me.txtside = New System.Windows.Forms.TextBox
        Me.lblnudge1 = New System.Windows.Forms.Label
        Me.txtnudge1 = New System.Windows.Forms.TextBox
        Me.lblnudge2 = New System.Windows.Forms.Label
        Me.txtnudge2 = New System.Windows.Forms.TextBox
        Me.lblmaterial = New System.Windows.Forms.Label
        Me.cmbmaterial = New System.Windows.Forms.ComboBox
        Me.btndraw = New System.Windows.Forms.Button
        Me.pnlsheet = New System.Windows.Forms.Panel
        Me.picsheet = New System.Windows.Forms.PictureBox
        Me.pnlsheet.SuspendLayout()
        CType(Me.picsheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblsize
        '
        Me.lblsize.AutoSize = True
        Me.lblsize.Location = New System.Drawing.Point(12, 15)
        Me.lblsize.Name = "lblsize"
        Me.lblsize.Text = "呼び径"
        '
        'cmbsize
        '
        Me.cmbsize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsize.Location = New System.Drawing.Point(130, 12)
        Me.cmbsize.Name = "cmbsize"
        Me.cmbsize.Size = New System.Drawing.Size(120, 20)
        '
        'lbllength
        '
        Me.lbllength.AutoSize = True
        Me.lbllength.Location = New System.Drawing.Point(12, 45)
        Me.lbllength.Name = "lbllength"
        Me.lbllength.Text = "長さ"
        '
        'txtlength
        '
        Me.txtlength.Location = New System.Drawing.Point(130, 42)
        Me.txtlength.Name = "txtlength"
        Me.txtlength.Size = New System.Drawing.Size(120, 20)
        Me.txtlength.Text = "45"
        '
        'lblid
        '
        Me.lblid.AutoSize = True
        Me.lblid.Location = New System.Drawing.Point(12, 75)
        Me.lblid.Name = "lblid"
        Me.lblid.Text = "識別記号"
        '
        'txtid
        '
        Me.txtid.Location = New System.Drawing.Point(130, 72)
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(120, 20)
        Me.txtid.Text = "a"
        '
        'lblscale
        '
        Me.lblscale.AutoSize = True
        Me.lblscale.Location = New System.Drawing.Point(12, 105)
        Me.lblscale.Name = "lblscale"
        Me.lblscale.Text = "尺度"
        '
        'txtscale
        '
        Me.txtscale.Location = New System.Drawing.Point(130, 102)
        Me.txtscale.Name = "txtscale"
        Me.txtscale.Size = New System.Drawing.Size(120, 20)
        Me.txtscale.Text = "8"
        '
        'lblend
        '
        Me.lblend.AutoSize = True
        Me.lblend.Location = New System.Drawing.Point(12, 135)
        Me.lblend.Name = "lblend"
        Me.lblend.Text = "六角中心"
        '
        'txtend
        '
        Me.txtend.Location = New System.Drawing.Point(130, 132)
        Me.txtend.Name = "txtend"
        Me.txtend.Size = New System.Drawing.Size(120, 20)
        Me.txtend.Text = "25"
        '
        'lblside
        '
        Me.lblside.AutoSize = True
        Me.lblside.Location = New System.Drawing.Point(12, 165)
        Me.lblside.Name = "lblside"
        Me.lblside.Text = "座面位置"
        '
        'txtside
        '
        Me.txtside.Location = New System.Drawing.Point(130, 162)
        Me.txtside.Name = "txtside"
        Me.txtside.Size = New System.Drawing.Size(120, 20)
        Me.txtside.Text = "45"
        '
        'lblnudge1
        '
        Me.lblnudge1.AutoSize = True
        Me.lblnudge1.Location = New System.Drawing.Point(12, 195)
        Me.lblnudge1.Name = "lblnudge1"
        Me.lblnudge1.Text = "高さ文字ずらし"
        '
        'txtnudge1
        '
        Me.txtnudge1.Location = New System.Drawing.Point(130, 192)
        Me.txtnudge1.Name = "txtnudge1"
        Me.txtnudge1.Size = New System.Drawing.Size(120, 20)
        Me.txtnudge1.Text = "0"
        '
        'lblnudge2
        '
        Me.lblnudge2.AutoSize = True
        Me.lblnudge2.Location = New System.Drawing.Point(12, 225)
        Me.lblnudge2.Name = "lblnudge2"
        Me.lblnudge2.Text = "座面径文字ずらし"
        '
        'txtnudge2
        '
        Me.txtnudge2.Location = New System.Drawing.Point(130, 222)
        Me.txtnudge2.Name = "txtnudge2"
        Me.txtnudge2.Size = New System.Drawing.Size(120, 20)
        Me.txtnudge2.Text = "0"
        '
        'lblmaterial
        '
        Me.lblmaterial.AutoSize = True
        Me.lblmaterial.Location = New System.Drawing.Point(12, 255)
        Me.lblmaterial.Name = "lblmaterial"
        Me.lblmaterial.Text = "材質"
        '
        'cmbmaterial
        '
        Me.cmbmaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmaterial.Location = New System.Drawing.Point(130, 252)
        Me.cmbmaterial.Name = "cmbmaterial"
        Me.cmbmaterial.Size = New System.Drawing.Size(120, 20)
        '
        'btndraw
        '
        Me.btndraw.Location = New System.Drawing.Point(130, 282)
        Me.btndraw.Name = "btndraw"
        Me.btndraw.Size = New System.Drawing.Size(120, 25)
        Me.btndraw.Text = "作図"
        '
        'pnlsheet
        '
        Me.pnlsheet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlsheet.AutoScroll = True
        Me.pnlsheet.Controls.Add(Me.picsheet)
        Me.pnlsheet.Location = New System.Drawing.Point(270, 12)
        Me.pnlsheet.Name = "pnlsheet"
        Me.pnlsheet.Size = New System.Drawing.Size(880, 720)
        '
        'picsheet
        '
        Me.picsheet.Location = New System.Drawing.Point(0, 0)
        Me.picsheet.Name = "picsheet"
        Me.picsheet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(1162, 744)
        Me.Controls.Add(Me.lblsize)
        Me.Controls.Add(Me.cmbsize)
        Me.Controls.Add(Me.lbllength)
        Me.Controls.Add(Me.txtlength)
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.txtid)
        Me.Controls.Add(Me.lblscale)
        Me.Controls.Add(Me.txtscale)
        Me.Controls.Add(Me.lblend)
        Me.Controls.Add(Me.txtend)
        Me.Controls.Add(Me.lblside)
        Me.Controls.Add(Me.txtside)
        Me.Controls.Add(Me.lblnudge1)
        Me.Controls.Add(Me.txtnudge1)
        Me.Controls.Add(Me.lblnudge2)
        Me.Controls.Add(Me.txtnudge2)
        Me.Controls.Add(Me.lblmaterial)
        Me.Controls.Add(Me.cmbmaterial)
        Me.Controls.Add(Me.btndraw)
        Me.Controls.Add(Me.pnlsheet)
        Me.Name = "Form1"
        Me.Text = "六角ボルト"
        Me.pnlsheet.ResumeLayout(False)
        CType(Me.picsheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblsize As System.Windows.Forms.Label
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents lbllength As System.Windows.Forms.Label
    Friend WithEvents txtlength As System.Windows.Forms.TextBox
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents lblscale As System.Windows.Forms.Label
    Friend WithEvents txtscale As System.Windows.Forms.TextBox
    Friend WithEvents lblend As System.Windows.Forms.Label
    Friend WithEvents txtend As System.Windows.Forms.TextBox
    Friend WithEvents lblside As System.Windows.Forms.Label
    Friend WithEvents txtside As System.Windows.Forms.TextBox
    Friend WithEvents lblnudge1 As System.Windows.Forms.Label
    Friend WithEvents txtnudge1 As System.Windows.Forms.TextBox
    Friend WithEvents lblnudge2 As System.Windows.Forms.Label
    Friend WithEvents txtnudge2 As System.Windows.Forms.TextBox
    Friend WithEvents lblmaterial As System.Windows.Forms.Label
    Friend WithEvents cmbmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents btndraw As System.Windows.Forms.Button
    Friend WithEvents pnlsheet As System.Windows.Forms.Panel
    Friend WithEvents picsheet As System.Windows.Forms.PictureBox
End Class
