Partial Class frmpivotLevels
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.cmdclear = New System.Windows.Forms.Button
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.lv = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtchoosedirectery = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdallLeftToRight = New System.Windows.Forms.Button
        Me.cmdOneValueLeftToRight = New System.Windows.Forms.Button
        Me.cmdonevalueRightToLeft = New System.Windows.Forms.Button
        Me.cmdallvalueRightToLeft = New System.Windows.Forms.Button
        Me.cmdShow = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtSAvail = New System.Windows.Forms.TextBox
        Me.lb = New System.Windows.Forms.ListBox
        Me.lb1 = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSSelect = New System.Windows.Forms.TextBox
        Me.btnGetStocks = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "S1(1st Support)"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 104
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.Color.Maroon
        Me.cmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.Color.White
        Me.cmdBrowse.Location = New System.Drawing.Point(552, 40)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(96, 23)
        Me.cmdBrowse.TabIndex = 3
        Me.cmdBrowse.Text = "Browse"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Stock Name"
        Me.ColumnHeader2.Width = 135
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "S2(2nd Support)"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader1.Width = 104
        '
        'cmdclear
        '
        Me.cmdclear.BackColor = System.Drawing.Color.Maroon
        Me.cmdclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclear.ForeColor = System.Drawing.Color.White
        Me.cmdclear.Location = New System.Drawing.Point(656, 40)
        Me.cmdclear.Name = "cmdclear"
        Me.cmdclear.Size = New System.Drawing.Size(96, 23)
        Me.cmdclear.TabIndex = 4
        Me.cmdclear.Text = "Clear"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "R1(Ist Resistance Level)"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 112
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = " Pivot"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 100
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lv)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(0, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(928, 384)
        Me.Panel1.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(928, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Pivot Levels(Support And Resistance)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lv
        '
        Me.lv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader18})
        Me.lv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.Location = New System.Drawing.Point(8, 24)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(912, 344)
        Me.lv.TabIndex = 1
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Serial No."
        Me.ColumnHeader4.Width = 70
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Closing Price"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 102
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "R2(2nd Resistance Level)"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader18.Width = 109
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(0, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(928, 368)
        Me.Label5.TabIndex = 0
        '
        'txtchoosedirectery
        '
        Me.txtchoosedirectery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtchoosedirectery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchoosedirectery.Location = New System.Drawing.Point(296, 40)
        Me.txtchoosedirectery.Name = "txtchoosedirectery"
        Me.txtchoosedirectery.Size = New System.Drawing.Size(248, 20)
        Me.txtchoosedirectery.TabIndex = 2
        Me.txtchoosedirectery.Text = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(192, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Choose Directory"
        '
        'dtp
        '
        Me.dtp.CustomFormat = ""
        Me.dtp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp.Location = New System.Drawing.Point(96, 40)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(96, 20)
        Me.dtp.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Last Traded On"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(0, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(928, 40)
        Me.Label2.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(928, 23)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Pivot Levels"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(416, 496)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 88)
        Me.Label8.TabIndex = 27
        '
        'cmdallLeftToRight
        '
        Me.cmdallLeftToRight.BackColor = System.Drawing.Color.Maroon
        Me.cmdallLeftToRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdallLeftToRight.ForeColor = System.Drawing.Color.White
        Me.cmdallLeftToRight.Location = New System.Drawing.Point(424, 512)
        Me.cmdallLeftToRight.Name = "cmdallLeftToRight"
        Me.cmdallLeftToRight.Size = New System.Drawing.Size(32, 23)
        Me.cmdallLeftToRight.TabIndex = 5
        Me.cmdallLeftToRight.Text = ">>"
        '
        'cmdOneValueLeftToRight
        '
        Me.cmdOneValueLeftToRight.BackColor = System.Drawing.Color.Maroon
        Me.cmdOneValueLeftToRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOneValueLeftToRight.ForeColor = System.Drawing.Color.White
        Me.cmdOneValueLeftToRight.Location = New System.Drawing.Point(464, 512)
        Me.cmdOneValueLeftToRight.Name = "cmdOneValueLeftToRight"
        Me.cmdOneValueLeftToRight.Size = New System.Drawing.Size(32, 23)
        Me.cmdOneValueLeftToRight.TabIndex = 6
        Me.cmdOneValueLeftToRight.Text = ">"
        '
        'cmdonevalueRightToLeft
        '
        Me.cmdonevalueRightToLeft.BackColor = System.Drawing.Color.Maroon
        Me.cmdonevalueRightToLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdonevalueRightToLeft.ForeColor = System.Drawing.Color.White
        Me.cmdonevalueRightToLeft.Location = New System.Drawing.Point(464, 544)
        Me.cmdonevalueRightToLeft.Name = "cmdonevalueRightToLeft"
        Me.cmdonevalueRightToLeft.Size = New System.Drawing.Size(32, 23)
        Me.cmdonevalueRightToLeft.TabIndex = 7
        Me.cmdonevalueRightToLeft.Text = "<"
        '
        'cmdallvalueRightToLeft
        '
        Me.cmdallvalueRightToLeft.BackColor = System.Drawing.Color.Maroon
        Me.cmdallvalueRightToLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdallvalueRightToLeft.ForeColor = System.Drawing.Color.White
        Me.cmdallvalueRightToLeft.Location = New System.Drawing.Point(424, 544)
        Me.cmdallvalueRightToLeft.Name = "cmdallvalueRightToLeft"
        Me.cmdallvalueRightToLeft.Size = New System.Drawing.Size(32, 23)
        Me.cmdallvalueRightToLeft.TabIndex = 8
        Me.cmdallvalueRightToLeft.Text = "<<"
        '
        'cmdShow
        '
        Me.cmdShow.BackColor = System.Drawing.Color.Maroon
        Me.cmdShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShow.ForeColor = System.Drawing.Color.White
        Me.cmdShow.Location = New System.Drawing.Point(408, 600)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(96, 23)
        Me.cmdShow.TabIndex = 9
        Me.cmdShow.Text = "Run"
        '
        'cmdclose
        '
        Me.cmdclose.BackColor = System.Drawing.Color.Maroon
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.White
        Me.cmdclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdclose.Location = New System.Drawing.Point(760, 40)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(160, 23)
        Me.cmdclose.TabIndex = 28
        Me.cmdclose.Text = "Report To Excel"
        Me.cmdclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.txtSAvail)
        Me.GroupBox1.Controls.Add(Me.lb)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 464)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 160)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Stocks Available"
        '
        'txtSAvail
        '
        Me.txtSAvail.Location = New System.Drawing.Point(8, 16)
        Me.txtSAvail.Name = "txtSAvail"
        Me.txtSAvail.Size = New System.Drawing.Size(384, 20)
        Me.txtSAvail.TabIndex = 5
        Me.txtSAvail.Text = ""
        '
        'lb
        '
        Me.lb.Location = New System.Drawing.Point(8, 40)
        Me.lb.Name = "lb"
        Me.lb.ScrollAlwaysVisible = True
        Me.lb.Size = New System.Drawing.Size(384, 108)
        Me.lb.Sorted = True
        Me.lb.TabIndex = 4
        '
        'lb1
        '
        Me.lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(8, 40)
        Me.lb1.Name = "lb1"
        Me.lb1.ScrollAlwaysVisible = True
        Me.lb1.Size = New System.Drawing.Size(392, 108)
        Me.lb1.Sorted = True
        Me.lb1.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.txtSSelect)
        Me.GroupBox2.Controls.Add(Me.lb1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(512, 464)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 160)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Stocks Selected"
        '
        'txtSSelect
        '
        Me.txtSSelect.Location = New System.Drawing.Point(8, 16)
        Me.txtSSelect.Name = "txtSSelect"
        Me.txtSSelect.Size = New System.Drawing.Size(392, 20)
        Me.txtSSelect.TabIndex = 6
        Me.txtSSelect.Text = ""
        '
        'btnGetStocks
        '
        Me.btnGetStocks.BackColor = System.Drawing.Color.Maroon
        Me.btnGetStocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetStocks.ForeColor = System.Drawing.Color.White
        Me.btnGetStocks.Location = New System.Drawing.Point(408, 464)
        Me.btnGetStocks.Name = "btnGetStocks"
        Me.btnGetStocks.Size = New System.Drawing.Size(96, 23)
        Me.btnGetStocks.TabIndex = 31
        Me.btnGetStocks.Text = "Get Stocks"
        '
        'frmpivotLevels
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(930, 630)
        Me.Controls.Add(Me.btnGetStocks)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdShow)
        Me.Controls.Add(Me.cmdallvalueRightToLeft)
        Me.Controls.Add(Me.cmdonevalueRightToLeft)
        Me.Controls.Add(Me.cmdOneValueLeftToRight)
        Me.Controls.Add(Me.cmdallLeftToRight)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.cmdclear)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtchoosedirectery)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmpivotLevels"
        Me.Text = "Pivot Levels - [* Reports are meant for Stocks Traded in Cash Market.]"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
#End Region

    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdclear As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtchoosedirectery As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdallLeftToRight As System.Windows.Forms.Button
    Friend WithEvents cmdOneValueLeftToRight As System.Windows.Forms.Button
    Friend WithEvents cmdonevalueRightToLeft As System.Windows.Forms.Button
    Friend WithEvents cmdallvalueRightToLeft As System.Windows.Forms.Button
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lb As System.Windows.Forms.ListBox
    Friend WithEvents lb1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSAvail As System.Windows.Forms.TextBox
    Friend WithEvents txtSSelect As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnGetStocks As System.Windows.Forms.Button
    '*************************************************************************
End Class
