Option Strict Off
Option Explicit On
Partial Class frmsharesold
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtnoofshairsold = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdsold = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblsharename = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtshareprice = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txttotalshare = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtprice = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmcancel = New System.Windows.Forms.Button
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtnoofshairsold
        '
        Me.txtnoofshairsold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnoofshairsold.Location = New System.Drawing.Point(152, 120)
        Me.txtnoofshairsold.MaxLength = 20
        Me.txtnoofshairsold.Name = "txtnoofshairsold"
        Me.txtnoofshairsold.Size = New System.Drawing.Size(96, 20)
        Me.txtnoofshairsold.TabIndex = 20
        Me.txtnoofshairsold.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(0, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 160)
        Me.Label1.TabIndex = 2
        '
        'cmdsold
        '
        Me.cmdsold.BackColor = System.Drawing.Color.Maroon
        Me.cmdsold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsold.ForeColor = System.Drawing.Color.White
        Me.cmdsold.Location = New System.Drawing.Point(8, 192)
        Me.cmdsold.Name = "cmdsold"
        Me.cmdsold.Size = New System.Drawing.Size(120, 24)
        Me.cmdsold.TabIndex = 22
        Me.cmdsold.Text = "Sold"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(48, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Share Name"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(360, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "share Sold"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsharename
        '
        Me.lblsharename.BackColor = System.Drawing.SystemColors.Control
        Me.lblsharename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsharename.Location = New System.Drawing.Point(160, 24)
        Me.lblsharename.Name = "lblsharename"
        Me.lblsharename.Size = New System.Drawing.Size(168, 16)
        Me.lblsharename.TabIndex = 6
        Me.lblsharename.Text = "Share Name"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(48, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "No of Share Sold"
        '
        'txtshareprice
        '
        Me.txtshareprice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtshareprice.Location = New System.Drawing.Point(152, 144)
        Me.txtshareprice.MaxLength = 20
        Me.txtshareprice.Name = "txtshareprice"
        Me.txtshareprice.Size = New System.Drawing.Size(96, 20)
        Me.txtshareprice.TabIndex = 21
        Me.txtshareprice.Text = ""
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(48, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Price of Share"
        '
        'txttotalshare
        '
        Me.txttotalshare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttotalshare.Location = New System.Drawing.Point(152, 96)
        Me.txttotalshare.Name = "txttotalshare"
        Me.txttotalshare.ReadOnly = True
        Me.txttotalshare.Size = New System.Drawing.Size(96, 20)
        Me.txttotalshare.TabIndex = 16
        Me.txttotalshare.Text = "100"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(48, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Price "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Total Share"
        '
        'txtprice
        '
        Me.txtprice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtprice.Location = New System.Drawing.Point(152, 72)
        Me.txtprice.Name = "txtprice"
        Me.txtprice.ReadOnly = True
        Me.txtprice.Size = New System.Drawing.Size(96, 20)
        Me.txtprice.TabIndex = 13
        Me.txtprice.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(360, 40)
        Me.Label8.TabIndex = 17
        '
        'cmcancel
        '
        Me.cmcancel.BackColor = System.Drawing.Color.Maroon
        Me.cmcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcancel.ForeColor = System.Drawing.Color.White
        Me.cmcancel.Location = New System.Drawing.Point(232, 192)
        Me.cmcancel.Name = "cmcancel"
        Me.cmcancel.Size = New System.Drawing.Size(120, 24)
        Me.cmcancel.TabIndex = 23
        Me.cmcancel.Text = "Cancel"
        '
        'dtp
        '
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp.Location = New System.Drawing.Point(152, 48)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(104, 20)
        Me.dtp.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(48, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 16)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Date"
        '
        'frmsharesold
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(362, 224)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.cmcancel)
        Me.Controls.Add(Me.txttotalshare)
        Me.Controls.Add(Me.txtprice)
        Me.Controls.Add(Me.txtshareprice)
        Me.Controls.Add(Me.txtnoofshairsold)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblsharename)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdsold)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "frmsharesold"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmsharesold"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblsharename As System.Windows.Forms.Label
    Friend WithEvents txtshareprice As System.Windows.Forms.TextBox
    Friend WithEvents txttotalshare As System.Windows.Forms.TextBox
    Friend WithEvents cmcancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtprice As System.Windows.Forms.TextBox
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdsold As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnoofshairsold As System.Windows.Forms.TextBox

End Class
