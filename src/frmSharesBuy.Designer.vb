Partial Public Class frmSharesBuy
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtpriceofshare As System.Windows.Forms.TextBox
    Friend WithEvents txtnoofshares As System.Windows.Forms.TextBox
    Friend WithEvents cmbsharename As System.Windows.Forms.ComboBox
    Friend WithEvents cmdbuy As System.Windows.Forms.Button
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmbtypeofshare As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtbuyshare As System.Windows.Forms.TextBox
    Friend WithEvents txtprice As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdivident As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtdivident = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtprice = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtbuyshare = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtpriceofshare = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtnoofshares = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbsharename = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbtypeofshare = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdbuy = New System.Windows.Forms.Button
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SlateGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dtp, Me.Label11, Me.Label6, Me.txtdivident, Me.Label10, Me.txtprice, Me.Label9, Me.txtbuyshare, Me.Label4, Me.txtpriceofshare, Me.Label3, Me.txtnoofshares, Me.Label2, Me.cmbsharename, Me.Label1, Me.cmbtypeofshare, Me.Label7})
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 208)
        Me.Panel1.TabIndex = 0
        '
        'dtp
        '
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp.Location = New System.Drawing.Point(120, 48)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(112, 20)
        Me.dtp.TabIndex = 29
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Date"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Dividend"
        '
        'txtdivident
        '
        Me.txtdivident.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdivident.Location = New System.Drawing.Point(120, 168)
        Me.txtdivident.Name = "txtdivident"
        Me.txtdivident.Size = New System.Drawing.Size(112, 20)
        Me.txtdivident.TabIndex = 27
        Me.txtdivident.Text = "0"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Price"
        '
        'txtprice
        '
        Me.txtprice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtprice.Location = New System.Drawing.Point(120, 144)
        Me.txtprice.Name = "txtprice"
        Me.txtprice.Size = New System.Drawing.Size(112, 20)
        Me.txtprice.TabIndex = 24
        Me.txtprice.Text = ""
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Shares Bought"
        '
        'txtbuyshare
        '
        Me.txtbuyshare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbuyshare.Location = New System.Drawing.Point(120, 120)
        Me.txtbuyshare.Name = "txtbuyshare"
        Me.txtbuyshare.Size = New System.Drawing.Size(112, 20)
        Me.txtbuyshare.TabIndex = 23
        Me.txtbuyshare.Text = "0"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Total Price"
        '
        'txtpriceofshare
        '
        Me.txtpriceofshare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpriceofshare.Location = New System.Drawing.Point(120, 96)
        Me.txtpriceofshare.Name = "txtpriceofshare"
        Me.txtpriceofshare.ReadOnly = True
        Me.txtpriceofshare.Size = New System.Drawing.Size(112, 20)
        Me.txtpriceofshare.TabIndex = 5
        Me.txtpriceofshare.Text = ""
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Total No Of Share"
        '
        'txtnoofshares
        '
        Me.txtnoofshares.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnoofshares.Location = New System.Drawing.Point(120, 72)
        Me.txtnoofshares.Name = "txtnoofshares"
        Me.txtnoofshares.ReadOnly = True
        Me.txtnoofshares.Size = New System.Drawing.Size(112, 20)
        Me.txtnoofshares.TabIndex = 3
        Me.txtnoofshares.Text = "0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Share Name"
        '
        'cmbsharename
        '
        Me.cmbsharename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsharename.Items.AddRange(New Object() {"Reliance", "Bajaj"})
        Me.cmbsharename.Location = New System.Drawing.Point(120, 16)
        Me.cmbsharename.Name = "cmbsharename"
        Me.cmbsharename.Size = New System.Drawing.Size(216, 21)
        Me.cmbsharename.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 192)
        Me.Label1.TabIndex = 0
        '
        'cmbtypeofshare
        '
        Me.cmbtypeofshare.Enabled = False
        Me.cmbtypeofshare.ItemHeight = 13
        Me.cmbtypeofshare.Items.AddRange(New Object() {"Share", "Future", "Option"})
        Me.cmbtypeofshare.Location = New System.Drawing.Point(112, 128)
        Me.cmbtypeofshare.Name = "cmbtypeofshare"
        Me.cmbtypeofshare.Size = New System.Drawing.Size(112, 21)
        Me.cmbtypeofshare.TabIndex = 10
        Me.cmbtypeofshare.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Enabled = False
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(112, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Type of Share"
        Me.Label7.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(0, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(352, 40)
        Me.Label5.TabIndex = 1
        '
        'cmdbuy
        '
        Me.cmdbuy.BackColor = System.Drawing.Color.Maroon
        Me.cmdbuy.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdbuy.ForeColor = System.Drawing.Color.White
        Me.cmdbuy.Location = New System.Drawing.Point(8, 248)
        Me.cmdbuy.Name = "cmdbuy"
        Me.cmdbuy.Size = New System.Drawing.Size(72, 24)
        Me.cmdbuy.TabIndex = 26
        Me.cmdbuy.Text = "Buy"
        '
        'cmdcancel
        '
        Me.cmdcancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdcancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.White
        Me.cmdcancel.Location = New System.Drawing.Point(272, 248)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdcancel.TabIndex = 27
        Me.cmdcancel.Text = "Cancel"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Font = New System.Drawing.Font("Georgia", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(352, 23)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Buy Shares"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSharesBuy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(354, 280)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label8, Me.cmdcancel, Me.cmdbuy, Me.Label5, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSharesBuy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buy Shares"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
