<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.HM6 = New System.Windows.Forms.TextBox()
        Me.HM5 = New System.Windows.Forms.NumericUpDown()
        Me.HM4 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.HM3 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.HM2 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.HM1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.B2 = New System.Windows.Forms.Button()
        Me.HM8 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.HM7 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.HM14 = New System.Windows.Forms.NumericUpDown()
        Me.HM13 = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.HM12 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.HM11 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.HM10 = New System.Windows.Forms.TextBox()
        Me.B3 = New System.Windows.Forms.Button()
        Me.HM9 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.HM5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HM3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HM1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HM14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(7, 11)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(572, 256)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.HM6)
        Me.TabPage1.Controls.Add(Me.HM5)
        Me.TabPage1.Controls.Add(Me.HM4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.HM3)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.HM2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.HM1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(564, 230)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generate number"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(384, 35)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 26)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "upset"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'HM6
        '
        Me.HM6.BackColor = System.Drawing.Color.PaleTurquoise
        Me.HM6.Location = New System.Drawing.Point(8, 62)
        Me.HM6.Multiline = True
        Me.HM6.Name = "HM6"
        Me.HM6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HM6.Size = New System.Drawing.Size(550, 158)
        Me.HM6.TabIndex = 8
        '
        'HM5
        '
        Me.HM5.Location = New System.Drawing.Point(153, 35)
        Me.HM5.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.HM5.Name = "HM5"
        Me.HM5.Size = New System.Drawing.Size(68, 21)
        Me.HM5.TabIndex = 7
        '
        'HM4
        '
        Me.HM4.AutoSize = True
        Me.HM4.Location = New System.Drawing.Point(9, 39)
        Me.HM4.Name = "HM4"
        Me.HM4.Size = New System.Drawing.Size(138, 16)
        Me.HM4.TabIndex = 6
        Me.HM4.Text = "Removal of a number"
        Me.HM4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(295, 35)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 26)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "generate"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'HM3
        '
        Me.HM3.Location = New System.Drawing.Point(457, 8)
        Me.HM3.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.HM3.Name = "HM3"
        Me.HM3.Size = New System.Drawing.Size(68, 21)
        Me.HM3.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(284, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Number of digits (up to 0):"
        '
        'HM2
        '
        Me.HM2.Location = New System.Drawing.Point(222, 8)
        Me.HM2.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.HM2.Name = "HM2"
        Me.HM2.Size = New System.Drawing.Size(56, 21)
        Me.HM2.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(145, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Max number:"
        '
        'HM1
        '
        Me.HM1.Location = New System.Drawing.Point(83, 8)
        Me.HM1.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.HM1.Name = "HM1"
        Me.HM1.Size = New System.Drawing.Size(56, 21)
        Me.HM1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Min number:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.B2)
        Me.TabPage2.Controls.Add(Me.HM8)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.HM7)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(564, 230)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Notepad file import"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(452, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 26)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "upset"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(308, 5)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(138, 26)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "Duplicate removal"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'B2
        '
        Me.B2.Image = CType(resources.GetObject("B2.Image"), System.Drawing.Image)
        Me.B2.Location = New System.Drawing.Point(258, 3)
        Me.B2.Name = "B2"
        Me.B2.Size = New System.Drawing.Size(25, 25)
        Me.B2.TabIndex = 7
        Me.B2.UseVisualStyleBackColor = True
        '
        'HM8
        '
        Me.HM8.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.HM8.Location = New System.Drawing.Point(6, 76)
        Me.HM8.Multiline = True
        Me.HM8.Name = "HM8"
        Me.HM8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HM8.Size = New System.Drawing.Size(544, 148)
        Me.HM8.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(17, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(516, 41)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "(Notepad. TXT file format requirements: one per line draw data can be a number, c" & _
            "an also be a name or other information) (draw in please don't change draw list, " & _
            "in order to avoid confusion)"
        '
        'HM7
        '
        Me.HM7.Location = New System.Drawing.Point(117, 5)
        Me.HM7.Name = "HM7"
        Me.HM7.Size = New System.Drawing.Size(135, 21)
        Me.HM7.TabIndex = 1
        Me.HM7.Text = "shuju/hao.txt"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select TXT file:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.PictureBox1)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.HM14)
        Me.TabPage4.Controls.Add(Me.HM13)
        Me.TabPage4.Controls.Add(Me.Button7)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Controls.Add(Me.Button9)
        Me.TabPage4.Controls.Add(Me.HM12)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.HM11)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(564, 230)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Excel spreadsheet file import"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(370, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(191, 167)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(154, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(227, 12)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Number of spaces between two columns:"
        '
        'HM14
        '
        Me.HM14.Location = New System.Drawing.Point(387, 5)
        Me.HM14.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.HM14.Name = "HM14"
        Me.HM14.Size = New System.Drawing.Size(53, 21)
        Me.HM14.TabIndex = 20
        Me.HM14.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'HM13
        '
        Me.HM13.AutoSize = True
        Me.HM13.Checked = True
        Me.HM13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HM13.Location = New System.Drawing.Point(8, 7)
        Me.HM13.Name = "HM13"
        Me.HM13.Size = New System.Drawing.Size(126, 16)
        Me.HM13.TabIndex = 19
        Me.HM13.Text = "Remove the header"
        Me.HM13.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(450, 23)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 26)
        Me.Button7.TabIndex = 17
        Me.Button7.Text = "upset"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(294, 23)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(150, 26)
        Me.Button8.TabIndex = 18
        Me.Button8.Text = "Duplicate removal"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(257, 26)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(25, 25)
        Me.Button9.TabIndex = 16
        Me.Button9.UseVisualStyleBackColor = True
        '
        'HM12
        '
        Me.HM12.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.HM12.Location = New System.Drawing.Point(8, 97)
        Me.HM12.Multiline = True
        Me.HM12.Name = "HM12"
        Me.HM12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HM12.Size = New System.Drawing.Size(356, 129)
        Me.HM12.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(16, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(348, 39)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Note: Excel format requirements: work table name must be Sheet1.Excel file suffix" & _
            " must be.Xls" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(if not optional Excel file - save the -97-2003 version)"
        '
        'HM11
        '
        Me.HM11.Location = New System.Drawing.Point(135, 28)
        Me.HM11.Name = "HM11"
        Me.HM11.Size = New System.Drawing.Size(116, 21)
        Me.HM11.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Select Excel file:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.HM10)
        Me.TabPage3.Controls.Add(Me.B3)
        Me.TabPage3.Controls.Add(Me.HM9)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(564, 230)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Picture folder import"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(16, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(365, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Please note that the image support format.Jpg,.Gif,.Bmp,.Png"
        '
        'HM10
        '
        Me.HM10.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.HM10.Location = New System.Drawing.Point(8, 54)
        Me.HM10.Multiline = True
        Me.HM10.Name = "HM10"
        Me.HM10.ReadOnly = True
        Me.HM10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HM10.Size = New System.Drawing.Size(540, 166)
        Me.HM10.TabIndex = 15
        '
        'B3
        '
        Me.B3.Image = CType(resources.GetObject("B3.Image"), System.Drawing.Image)
        Me.B3.Location = New System.Drawing.Point(342, 7)
        Me.B3.Name = "B3"
        Me.B3.Size = New System.Drawing.Size(25, 25)
        Me.B3.TabIndex = 14
        Me.B3.UseVisualStyleBackColor = True
        '
        'HM9
        '
        Me.HM9.Location = New System.Drawing.Point(102, 8)
        Me.HM9.Name = "HM9"
        Me.HM9.Size = New System.Drawing.Size(237, 21)
        Me.HM9.TabIndex = 13
        Me.HM9.Text = "/shuju/tu/"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Select folder:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(253, 276)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 26)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Yes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(350, 276)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 26)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(19, 320)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(202, 47)
        Me.DataGridView1.TabIndex = 5
        Me.DataGridView1.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(74, 13)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(396, 23)
        Me.ProgressBar1.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(20, 382)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(495, 51)
        Me.Panel1.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(16, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "正在导入"
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 312)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Draw List Selection"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.HM5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HM3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HM1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HM14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HM6 As System.Windows.Forms.TextBox
    Friend WithEvents HM5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents HM4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents HM3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents HM2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HM1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents HM8 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents HM7 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents B2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents HM10 As System.Windows.Forms.TextBox
    Friend WithEvents B3 As System.Windows.Forms.Button
    Friend WithEvents HM9 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents HM14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents HM13 As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents HM12 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents HM11 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
