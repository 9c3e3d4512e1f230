<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UG01
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UG01))
        Me.txtDataToSend = New System.Windows.Forms.TextBox()
        Me.guwrite = New System.Windows.Forms.Button()
        Me.txtDataReceived = New System.Windows.Forms.RichTextBox()
        Me.txtAddressNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.guinit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gufind = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.guread = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AddressNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.browse = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GPIBscriptfile = New System.Windows.Forms.TextBox()
        Me.loadscript = New System.Windows.Forms.Button()
        Me.screencapture = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CSAddressNumber = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDataToSend
        '
        Me.txtDataToSend.BackColor = System.Drawing.Color.White
        Me.txtDataToSend.ForeColor = System.Drawing.Color.Black
        Me.txtDataToSend.Location = New System.Drawing.Point(117, 44)
        Me.txtDataToSend.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDataToSend.Name = "txtDataToSend"
        Me.txtDataToSend.Size = New System.Drawing.Size(283, 20)
        Me.txtDataToSend.TabIndex = 2
        '
        'guwrite
        '
        Me.guwrite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.guwrite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.guwrite.ForeColor = System.Drawing.Color.Black
        Me.guwrite.Location = New System.Drawing.Point(167, 15)
        Me.guwrite.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.guwrite.Name = "guwrite"
        Me.guwrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.guwrite.Size = New System.Drawing.Size(104, 23)
        Me.guwrite.TabIndex = 3
        Me.guwrite.Text = "Command Write"
        Me.guwrite.UseVisualStyleBackColor = True
        '
        'txtDataReceived
        '
        Me.txtDataReceived.BackColor = System.Drawing.Color.White
        Me.txtDataReceived.ForeColor = System.Drawing.Color.Black
        Me.txtDataReceived.Location = New System.Drawing.Point(25, 267)
        Me.txtDataReceived.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDataReceived.Name = "txtDataReceived"
        Me.txtDataReceived.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtDataReceived.Size = New System.Drawing.Size(420, 136)
        Me.txtDataReceived.TabIndex = 8
        Me.txtDataReceived.Text = ""
        '
        'txtAddressNumber
        '
        Me.txtAddressNumber.BackColor = System.Drawing.Color.White
        Me.txtAddressNumber.ForeColor = System.Drawing.Color.Black
        Me.txtAddressNumber.Location = New System.Drawing.Point(86, 79)
        Me.txtAddressNumber.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtAddressNumber.Name = "txtAddressNumber"
        Me.txtAddressNumber.Size = New System.Drawing.Size(39, 20)
        Me.txtAddressNumber.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(22, 79)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Address :"
        '
        'guinit
        '
        Me.guinit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.guinit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.guinit.ForeColor = System.Drawing.Color.Black
        Me.guinit.Location = New System.Drawing.Point(104, 19)
        Me.guinit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.guinit.Name = "guinit"
        Me.guinit.Size = New System.Drawing.Size(102, 23)
        Me.guinit.TabIndex = 11
        Me.guinit.Text = "Initialize"
        Me.guinit.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.guinit)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(25, 60)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(206, 43)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Initialize a specific Equipment"
        '
        'gufind
        '
        Me.gufind.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.gufind.Cursor = System.Windows.Forms.Cursors.Hand
        Me.gufind.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gufind.ForeColor = System.Drawing.Color.Black
        Me.gufind.Location = New System.Drawing.Point(54, 22)
        Me.gufind.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gufind.Name = "gufind"
        Me.gufind.Size = New System.Drawing.Size(102, 23)
        Me.gufind.TabIndex = 14
        Me.gufind.Text = "Find"
        Me.gufind.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.gufind)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(25, 3)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox3.Size = New System.Drawing.Size(206, 51)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Find  GPIB Equipment Attached"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(239, 3)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(206, 51)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Equipment GPIB Addresses"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label19.Location = New System.Drawing.Point(164, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "29"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label18.Location = New System.Drawing.Point(138, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "29"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label17.Location = New System.Drawing.Point(111, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "29"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.Location = New System.Drawing.Point(84, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "29"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.Location = New System.Drawing.Point(57, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "29"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.Location = New System.Drawing.Point(33, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "29"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Location = New System.Drawing.Point(6, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "29"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Location = New System.Drawing.Point(164, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "29"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Location = New System.Drawing.Point(138, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "29"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.Location = New System.Drawing.Point(111, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "29"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Location = New System.Drawing.Point(84, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "29"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Location = New System.Drawing.Point(57, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "29"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Location = New System.Drawing.Point(30, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "29"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Location = New System.Drawing.Point(6, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "29"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.guread)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.AddressNumber)
        Me.GroupBox4.Controls.Add(Me.txtDataToSend)
        Me.GroupBox4.Controls.Add(Me.guwrite)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(24, 109)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox4.Size = New System.Drawing.Size(420, 74)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Communicate to Equipment"
        '
        'guread
        '
        Me.guread.Cursor = System.Windows.Forms.Cursors.Hand
        Me.guread.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.guread.ForeColor = System.Drawing.Color.Black
        Me.guread.Location = New System.Drawing.Point(298, 15)
        Me.guread.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.guread.Name = "guread"
        Me.guread.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.guread.Size = New System.Drawing.Size(102, 23)
        Me.guread.TabIndex = 22
        Me.guread.Text = "Data Read"
        Me.guread.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(15, 47)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "GPIB Command"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(38, 21)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Address :"
        '
        'AddressNumber
        '
        Me.AddressNumber.BackColor = System.Drawing.Color.White
        Me.AddressNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressNumber.ForeColor = System.Drawing.Color.Black
        Me.AddressNumber.Location = New System.Drawing.Point(117, 18)
        Me.AddressNumber.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.AddressNumber.Name = "AddressNumber"
        Me.AddressNumber.Size = New System.Drawing.Size(39, 20)
        Me.AddressNumber.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS Gothic", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(270, 415)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 9)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "QUAVOVO ELECTRONICS CORP Copyright 2014"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.browse)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.GPIBscriptfile)
        Me.GroupBox5.Controls.Add(Me.loadscript)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(25, 189)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox5.Size = New System.Drawing.Size(420, 72)
        Me.GroupBox5.TabIndex = 21
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Load GPIB script"
        '
        'browse
        '
        Me.browse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.browse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.browse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.browse.Location = New System.Drawing.Point(117, 17)
        Me.browse.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.browse.Name = "browse"
        Me.browse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.browse.Size = New System.Drawing.Size(102, 23)
        Me.browse.TabIndex = 21
        Me.browse.Text = "Browse"
        Me.browse.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 37)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "GPIB Script file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GPIBscriptfile
        '
        Me.GPIBscriptfile.BackColor = System.Drawing.Color.White
        Me.GPIBscriptfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPIBscriptfile.ForeColor = System.Drawing.Color.Black
        Me.GPIBscriptfile.Location = New System.Drawing.Point(117, 46)
        Me.GPIBscriptfile.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GPIBscriptfile.Name = "GPIBscriptfile"
        Me.GPIBscriptfile.Size = New System.Drawing.Size(282, 20)
        Me.GPIBscriptfile.TabIndex = 2
        '
        'loadscript
        '
        Me.loadscript.Cursor = System.Windows.Forms.Cursors.Hand
        Me.loadscript.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.loadscript.ForeColor = System.Drawing.Color.Black
        Me.loadscript.Location = New System.Drawing.Point(297, 17)
        Me.loadscript.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.loadscript.Name = "loadscript"
        Me.loadscript.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.loadscript.Size = New System.Drawing.Size(102, 23)
        Me.loadscript.TabIndex = 3
        Me.loadscript.Text = "Load"
        Me.loadscript.UseVisualStyleBackColor = True
        '
        'screencapture
        '
        Me.screencapture.AccessibleName = "screencapture"
        Me.screencapture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.screencapture.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.screencapture.ForeColor = System.Drawing.Color.Black
        Me.screencapture.Location = New System.Drawing.Point(83, 16)
        Me.screencapture.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.screencapture.Name = "screencapture"
        Me.screencapture.Size = New System.Drawing.Size(119, 23)
        Me.screencapture.TabIndex = 12
        Me.screencapture.Text = "Capture Screen"
        Me.screencapture.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CSAddressNumber)
        Me.GroupBox6.Controls.Add(Me.screencapture)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(239, 60)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox6.Size = New System.Drawing.Size(206, 43)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Capture Screen *"
        '
        'CSAddressNumber
        '
        Me.CSAddressNumber.BackColor = System.Drawing.Color.White
        Me.CSAddressNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSAddressNumber.ForeColor = System.Drawing.Color.Black
        Me.CSAddressNumber.Location = New System.Drawing.Point(17, 17)
        Me.CSAddressNumber.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CSAddressNumber.Name = "CSAddressNumber"
        Me.CSAddressNumber.Size = New System.Drawing.Size(39, 20)
        Me.CSAddressNumber.TabIndex = 23
        '
        'UG01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(462, 432)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.txtAddressNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDataReceived)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "UG01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UG01 USB to GPIB  Controllor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDataToSend As System.Windows.Forms.TextBox
    Friend WithEvents guwrite As System.Windows.Forms.Button
    Friend WithEvents txtDataReceived As System.Windows.Forms.RichTextBox
    Friend WithEvents txtAddressNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents guinit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gufind As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AddressNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents browse As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GPIBscriptfile As System.Windows.Forms.TextBox
    Friend WithEvents loadscript As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents guread As System.Windows.Forms.Button
    Friend WithEvents screencapture As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CSAddressNumber As System.Windows.Forms.TextBox

End Class
