<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EVDAZAParams
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
        FormsCollection.Forms.Remove(Me)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EVDAZAParams))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProjectName = New System.Windows.Forms.TextBox
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblHeight = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblUnits = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdSpkrMdl = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdoHexEdge17 = New System.Windows.Forms.RadioButton
        Me.rdoHexEdge10 = New System.Windows.Forms.RadioButton
        Me.rdoHexEdge = New System.Windows.Forms.RadioButton
        Me.rdoHexMax26 = New System.Windows.Forms.RadioButton
        Me.rdoHexMax12 = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdoSqEdge2 = New System.Windows.Forms.RadioButton
        Me.rdoSqEdge14 = New System.Windows.Forms.RadioButton
        Me.rdoSqEdge = New System.Windows.Forms.RadioButton
        Me.rdoSqMax20 = New System.Windows.Forms.RadioButton
        Me.rdoSqMax14 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RdoSquare = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rdoHex = New System.Windows.Forms.RadioButton
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProjectName
        '
        Me.txtProjectName.Location = New System.Drawing.Point(96, 8)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(296, 20)
        Me.txtProjectName.TabIndex = 1
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(448, 8)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDate.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(408, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblHeight)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblUnits)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtHeight)
        Me.GroupBox1.Controls.Add(Me.txtWidth)
        Me.GroupBox1.Controls.Add(Me.txtLength)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(35, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 96)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Room Dimensions"
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(261, 32)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(48, 16)
        Me.lblHeight.TabIndex = 10
        Me.lblHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(165, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Listener Height:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUnits
        '
        Me.lblUnits.Location = New System.Drawing.Point(85, 32)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(48, 16)
        Me.lblUnits.TabIndex = 8
        Me.lblUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(29, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Units:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(309, 56)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(56, 20)
        Me.txtHeight.TabIndex = 6
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(165, 56)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(56, 20)
        Me.txtWidth.TabIndex = 5
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(53, 56)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(56, 20)
        Me.txtLength.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(229, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Ceiling Height:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(125, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Width:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Length:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Speaker model"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSpkrMdl
        '
        Me.cmdSpkrMdl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdSpkrMdl.Items.AddRange(New Object() {
            "8124-- 6W tap",
            "8124 -- 3W tap",
            "8124 -- 1.5W tap",
            "8124 -- 0.75W tap (70V only)",
            "-------------------------------------------------------------",
            "8128 or 8138 -- 6W tap",
            "8128 or 8138 -- 3W tap",
            "8128 or 8138 -- 1.5W tap",
            "8128 or 8138 -- 0.75W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 12C/T -- 8 ohms direct",
            "Control 12C/T -- 15W tap",
            "Control 12C/T -- 7.5W tap",
            "Control 12C/T -- 3.8W tap",
            "Control 12C/T -- 1.9W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 14C/T -- 8 ohms direct",
            "Control 14C/T -- 25W tap",
            "Control 14C/T -- 12.5W tap",
            "Control 14C/T -- 6.3W tap",
            "Control 14C/T -- 3.2W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 16C/T -- 8 ohms direct",
            "Control 16C/T -- 30W tap",
            "Control 16C/T -- 15W tap",
            "Control 16C/T -- 7.5W tap",
            "Control 16C/T -- 3.8W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 18C/T, 8"" 2-way -- 8 ohms direct",
            "Control 18C/T -- 60W tap",
            "Control 18C/T -- 30W tap",
            "Control 18C/T -- 15W tap",
            "Control 18C/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 23, 3.5"" 2-way -- 8 ohms direct",
            "Control 23T -- 5W tap (70V only)",
            "Control 23T -- 10W tap (100V only)",
            "-------------------------------------------------------------",
            "Control 23-1, 3"" 2-way -- 8 ohms direct",
            "Control 23-1 -- 15W tap",
            "Control 23-1 -- 7.5W tap",
            "Control 23-1 -- 3.7W tap",
            "Control 23-1 -- 1.8W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 23-1L, 3"" 2-way -- 8 ohms direct",
            "-------------------------------------------------------------",
            "Control 24C, 4"" 2-way -- 16 ohms direct",
            "Control 24CT -- 30W tap",
            "Control 24CT -- 15W tap",
            "Control 24CT -- 7.5W tap",
            "Control 24CT -- 3.7W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 24C Micro, 4.5"" 2-way -- 8 ohms direct",
            "Control 24CT Micro -- 8W tap",
            "Control 24CT Micro -- 4W tap",
            "Control 24CT Micro -- 2W tap",
            "Control 24CT Micro -- 1W tap",
            "Control 24CT Micro -- 0.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 24CT Micro Plus, 4.5"" 2-way -- 25W tap",
            "Control 24CT Micro Plus -- 12.5W tap",
            "Control 24CT Micro Plus -- 6.2W tap",
            "Control 24CT Micro Plus -- 3.1W tap",
            "Control 24CT Micro Plus -- 1.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 25, 5.25"" 2-way -- 8 ohms direct",
            "Control 25T -- 30W tap",
            "Control 25T -- 15W tap",
            "Control 25T -- 7.5W tap",
            "Control 25T -- 3.7W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 25-1, 5.25"" 2-way -- 8 ohms direct",
            "Control 25-1 -- 30W tap",
            "Control 25-1 -- 15W tap",
            "Control 25-1 -- 7.5W tap",
            "Control 25-1 -- 3.7W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 25-1L, 5.25"" 2-way -- 8 ohms direct",
            "-------------------------------------------------------------",
            "Control 25AV, 5.25"" 2-way -- 8 ohms direct",
            "Control 25AV -- 60W tap",
            "Control 25AV -- 30W tap",
            "Control 25AV -- 15W tap",
            "Control 25AV -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 26C, 6.5"" 2-way -- 16 ohms direct",
            "Control 26CT -- 60W tap",
            "Control 26CT -- 30W tap",
            "Control 26CT -- 15W tap",
            "Control 26CT -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 26DT, 6.5"" 2-way -- 60W tap",
            "Control 26DT -- 30W tap",
            "Control 26DT -- 15W tap",
            "Control 26DT -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 28, 8"" 2-way -- 8 ohms direct",
            "Control 28T-60 -- 60W tap",
            "Control 28T-60 -- 30W tap",
            "Control 28T-60 -- 15W tap",
            "Control 28T-60 -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 28-1, 8"" 2-way -- 8 ohms direct",
            "Control 28-1 -- 60W tap",
            "Control 28-1 -- 30W tap",
            "Control 28-1 -- 15W tap",
            "Control 28-1 --7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 28-1L, 8"" 2-way -- 8 ohms direct",
            "-------------------------------------------------------------",
            "Control 42C -- 16 ohms direct",
            "-------------------------------------------------------------",
            "Control 45C/T -- 8 ohms direct",
            "Control 45C/T -- 60W tap",
            "Control 45C/T -- 30W tap",
            "Control 45C/T -- 15W tap",
            "Control 45C/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 47C/T -- 8 ohms direct",
            "Control 47C/T -- 60W tap",
            "Control 47C/T -- 30W tap",
            "Control 47C/T -- 15W tap",
            "Control 47C/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 47LP -- 8 ohms direct",
            "Control 47LP-- 60W tap",
            "Control 47LP -- 30W tap",
            "Control 47LP -- 15W tap",
            "Control 47LP -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 47HC -- 8 ohms direct",
            "Control 47HC-- 60W tap",
            "Control 47HC -- 30W tap",
            "Control 47HC -- 15W tap",
            "Control 47HC -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 62P -- 16 ohms",
            "-------------------------------------------------------------",
            "Control 64P/T, 4"" -- 8 ohms direct",
            "Control 64P/T -- 30W tap",
            "Control 64P/T -- 15W tap",
            "Control 64P/T -- 7.5W tap",
            "Control 64P/T -- 3.7W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 65P/T -- 8 ohms direct",
            "Control 65P/T -- 60W tap",
            "Control 65P/T -- 30W tap",
            "Control 65P/T -- 15W tap",
            "Control 65P/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 67P/T -- 8 ohms direct",
            "Control 67P/T -- 60W tap",
            "Control 67P/T -- 30W tap",
            "Control 67P/T -- 15W tap",
            "Control 67P/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 67HC -- 8 ohms direct",
            "Control 67HC -- 60W tap",
            "Control 67HC -- 30W tap",
            "Control 67HC -- 15W tap",
            "Control 67HC -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 68HP -- 8 ohms direct",
            "Control 68HP -- 68W tap",
            "Control 68HP -- 34W tap",
            "Control 68HP -- 17W tap",
            "Control 68HP -- 8.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 226C/T, 6.5"" coax -- 8 ohms direct",
            "Control 226C/T -- 68W tap",
            "Control 226C/T -- 34W tap",
            "Control 226C/T -- 17W tap",
            "Control 226C/T -- 8.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 227C, 6.5"" coax -- 8 ohms direct",
            "Control 227CT -- 68W tap",
            "Control 227CT -- 34W tap",
            "Control 227CT -- 17W tap",
            "Control 227CT -- 8.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 328C, 8"" coax -- 8 ohms direct",
            "Control 328CT -- 68W tap",
            "Control 328CT -- 34W tap",
            "Control 328CT -- 17W tap",
            "Control 328CT -- 8.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 321C, 12"" coax -- 8 ohms direct",
            "Control 321CT -- 68W tap",
            "Control 321CT -- 34W tap",
            "Control 321CT -- 17W tap",
            "Control 321CT -- 8.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 322C, 12"" coax -- 8 ohms direct",
            "Control 322CT -- 100W tap",
            "Control 322CT -- 50W tap",
            "Control 322CT -- 25W tap",
            "Control 322CT -- 12.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 412C/T -- 8 ohms direct",
            "Control 412C/T -- 15W tap",
            "Control 412C/T -- 7.5W tap",
            "Control 412C/T -- 3.8W tap",
            "Control 412C/T -- 1.9W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 414C/T -- 8 ohms direct",
            "Control 414C/T -- 25W tap",
            "Control 414C/T -- 12.5W tap",
            "Control 414C/T -- 6.3W tap",
            "Control 414C/T -- 3.2W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 414C/T Micro, 4"" 2-way -- 8 ohms direct",
            "Control 414C/T Micro -- 10W tap",
            "Control 414C/T Micro -- 5W tap",
            "Control 414C/T Micro -- 2.5W tap",
            "Control 414C/T Micro -- 1.2W tap",
            "Control 414C/T Micro -- 0.6W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 414CT Micro Plus, 4"" 2-way -- 25W tap",
            "Control 414CT Micro Plus -- 12W tap",
            "Control 414CT Micro Plus -- 6W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 416C/T -- 8 ohms direct",
            "Control 416C/T -- 30W tap",
            "Control 416C/T -- 15W tap",
            "Control 416C/T -- 7.5W tap",
            "Control 416C/T -- 3.8W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 418C/T, 8"" 2-way -- 8 ohms direct",
            "Control 418C/T -- 60W tap",
            "Control 418C/T -- 30W tap",
            "Control 418C/T -- 15W tap",
            "Control 418C/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 424C/T -- 16 ohms direct",
            "Control 424C/T -- 30W tap",
            "Control 424C/T -- 15W tap",
            "Control 424C/T -- 7.5W tap",
            "Control 424C/T -- 3.7W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 424LP -- 16 ohms direct",
            "Control 424LP -- 30W tap",
            "Control 424LP -- 15W tap",
            "Control 424LP -- 7.5W tap",
            "Control 424LP -- 3.7W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 426C/T -- 12 ohms direct",
            "Control 426C/T -- 60W tap",
            "Control 426C/T -- 30W tap",
            "Control 426C/T -- 15W tap",
            "Control 426C/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 426LP -- 12 ohms direct",
            "Control 426LP -- 60W tap",
            "Control 426LP -- 30W tap",
            "Control 426LP -- 15W tap",
            "Control 426LP -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 426C/T-LS -- 12 ohms direct",
            "Control 426C/T-LS -- 60W tap",
            "Control 426C/T-LS -- 30W tap",
            "Control 426C/T-LS -- 15W tap",
            "Control 426C/T-LS -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 442C/T -- 16 ohms direct",
            "Control 442C/T -- 12W tap",
            "Control 442C/T -- 6W tap",
            "Control 442C/T -- 3W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 445C/T -- 8 ohms direct",
            "Control 445C/T -- 60W tap",
            "Control 445C/T -- 30W tap",
            "Control 445C/T -- 15W tap",
            "Control 445C/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 447C/T -- 8 ohms direct",
            "Control 447C/T -- 60W tap",
            "Control 447C/T -- 30W tap",
            "Control 447C/T -- 15W tap",
            "Control 447C/T -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 447LP -- 8 ohms direct",
            "Control 447LP -- 60W tap",
            "Control 447LP -- 30W tap",
            "Control 447LP -- 15W tap",
            "Control 447LP -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "Control 447HC -- 8 ohms direct",
            "Control 447HC-- 60W tap",
            "Control 447HC -- 30W tap",
            "Control 447HC -- 15W tap",
            "Control 447HC -- 7.5W tap (70V only)",
            "-------------------------------------------------------------",
            "CSS8004 -- 5W tap",
            "CSS8004 -- 2.5W tap",
            "CSS8004 -- 1.3W tap",
            "CSS8004 -- 0.7W tap (70V & 25V only)",
            "-------------------------------------------------------------",
            "CSS8008 -- 5W tap",
            "CSS8008 -- 2.5W tap",
            "CSS8008 -- 1.3W tap",
            "CSS8008 -- 0.7W tap (70V & 25V only)",
            "-------------------------------------------------------------",
            "CSS8018 -- 10W tap",
            "CSS8018 -- 5W tap",
            "CSS8018 -- 2.5W tap",
            "CSS8018 -- 1.3W tap (70V & 25V only)",
            "-------------------------------------------------------------",
            "LCT 81 C/T -- 10W tap",
            "LCT 81 C/T -- 5W tap",
            "LCT 81 C/T -- 2.5W tap",
            "LCT 81 C/T -- 1.3W tap (70V & 25V only)"})
        Me.cmdSpkrMdl.Location = New System.Drawing.Point(136, 156)
        Me.cmdSpkrMdl.Name = "cmdSpkrMdl"
        Me.cmdSpkrMdl.Size = New System.Drawing.Size(416, 21)
        Me.cmdSpkrMdl.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdoHexEdge17)
        Me.GroupBox2.Controls.Add(Me.rdoHexEdge10)
        Me.GroupBox2.Controls.Add(Me.rdoHexEdge)
        Me.GroupBox2.Controls.Add(Me.rdoHexMax26)
        Me.GroupBox2.Controls.Add(Me.rdoHexMax12)
        Me.GroupBox2.Location = New System.Drawing.Point(280, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(272, 176)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'rdoHexEdge17
        '
        Me.rdoHexEdge17.Enabled = False
        Me.rdoHexEdge17.Location = New System.Drawing.Point(16, 124)
        Me.rdoHexEdge17.Name = "rdoHexEdge17"
        Me.rdoHexEdge17.Size = New System.Drawing.Size(248, 24)
        Me.rdoHexEdge17.TabIndex = 27
        Me.rdoHexEdge17.Text = "2 x Edge-to-Edge (17.3 dB)"
        '
        'rdoHexEdge10
        '
        Me.rdoHexEdge10.Enabled = False
        Me.rdoHexEdge10.Location = New System.Drawing.Point(16, 100)
        Me.rdoHexEdge10.Name = "rdoHexEdge10"
        Me.rdoHexEdge10.Size = New System.Drawing.Size(248, 24)
        Me.rdoHexEdge10.TabIndex = 26
        Me.rdoHexEdge10.Text = "1.4 x Edge-to-Edge (10.2 dB)"
        '
        'rdoHexEdge
        '
        Me.rdoHexEdge.Enabled = False
        Me.rdoHexEdge.Location = New System.Drawing.Point(16, 76)
        Me.rdoHexEdge.Name = "rdoHexEdge"
        Me.rdoHexEdge.Size = New System.Drawing.Size(248, 24)
        Me.rdoHexEdge.TabIndex = 25
        Me.rdoHexEdge.Text = "Edge-to-Edge (5.4 dB)"
        '
        'rdoHexMax26
        '
        Me.rdoHexMax26.Enabled = False
        Me.rdoHexMax26.Location = New System.Drawing.Point(16, 52)
        Me.rdoHexMax26.Name = "rdoHexMax26"
        Me.rdoHexMax26.Size = New System.Drawing.Size(248, 24)
        Me.rdoHexMax26.TabIndex = 24
        Me.rdoHexMax26.Text = "Minimum Overlap (2.6 dB)"
        '
        'rdoHexMax12
        '
        Me.rdoHexMax12.Enabled = False
        Me.rdoHexMax12.Location = New System.Drawing.Point(16, 28)
        Me.rdoHexMax12.Name = "rdoHexMax12"
        Me.rdoHexMax12.Size = New System.Drawing.Size(248, 24)
        Me.rdoHexMax12.TabIndex = 23
        Me.rdoHexMax12.Text = "Maximum Overlap (1.2 dB level variation)"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(168, 416)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(296, 416)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "Cancel"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdoSqEdge2)
        Me.GroupBox3.Controls.Add(Me.rdoSqEdge14)
        Me.GroupBox3.Controls.Add(Me.rdoSqEdge)
        Me.GroupBox3.Controls.Add(Me.rdoSqMax20)
        Me.GroupBox3.Controls.Add(Me.rdoSqMax14)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(272, 176)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        '
        'rdoSqEdge2
        '
        Me.rdoSqEdge2.Enabled = False
        Me.rdoSqEdge2.Location = New System.Drawing.Point(16, 124)
        Me.rdoSqEdge2.Name = "rdoSqEdge2"
        Me.rdoSqEdge2.Size = New System.Drawing.Size(240, 24)
        Me.rdoSqEdge2.TabIndex = 22
        Me.rdoSqEdge2.Text = "2 x Edge-to-Edge (10.44 dB)"
        '
        'rdoSqEdge14
        '
        Me.rdoSqEdge14.Enabled = False
        Me.rdoSqEdge14.Location = New System.Drawing.Point(16, 100)
        Me.rdoSqEdge14.Name = "rdoSqEdge14"
        Me.rdoSqEdge14.Size = New System.Drawing.Size(240, 24)
        Me.rdoSqEdge14.TabIndex = 21
        Me.rdoSqEdge14.Text = "1.4 x Edge-to-Edge (6.83 dB)"
        '
        'rdoSqEdge
        '
        Me.rdoSqEdge.Enabled = False
        Me.rdoSqEdge.Location = New System.Drawing.Point(16, 76)
        Me.rdoSqEdge.Name = "rdoSqEdge"
        Me.rdoSqEdge.Size = New System.Drawing.Size(240, 24)
        Me.rdoSqEdge.TabIndex = 20
        Me.rdoSqEdge.Text = "Edge-to-Edge (4.35 dB)"
        '
        'rdoSqMax20
        '
        Me.rdoSqMax20.Enabled = False
        Me.rdoSqMax20.Location = New System.Drawing.Point(16, 52)
        Me.rdoSqMax20.Name = "rdoSqMax20"
        Me.rdoSqMax20.Size = New System.Drawing.Size(240, 24)
        Me.rdoSqMax20.TabIndex = 19
        Me.rdoSqMax20.Text = "Minimum Overlap (2.0 dB)"
        '
        'rdoSqMax14
        '
        Me.rdoSqMax14.Enabled = False
        Me.rdoSqMax14.Location = New System.Drawing.Point(16, 28)
        Me.rdoSqMax14.Name = "rdoSqMax14"
        Me.rdoSqMax14.Size = New System.Drawing.Size(240, 24)
        Me.rdoSqMax14.TabIndex = 18
        Me.rdoSqMax14.Text = "Maximum Overlap (1.4 dB level variation)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RdoSquare)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 192)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(272, 40)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        '
        'RdoSquare
        '
        Me.RdoSquare.Location = New System.Drawing.Point(72, 8)
        Me.RdoSquare.Name = "RdoSquare"
        Me.RdoSquare.Size = New System.Drawing.Size(104, 24)
        Me.RdoSquare.TabIndex = 11
        Me.RdoSquare.Text = "Square Array"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoHex)
        Me.GroupBox5.Location = New System.Drawing.Point(280, 192)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(272, 40)
        Me.GroupBox5.TabIndex = 25
        Me.GroupBox5.TabStop = False
        '
        'rdoHex
        '
        Me.rdoHex.Location = New System.Drawing.Point(64, 8)
        Me.rdoHex.Name = "rdoHex"
        Me.rdoHex.Size = New System.Drawing.Size(136, 24)
        Me.rdoHex.TabIndex = 13
        Me.rdoHex.Text = "Hexagonal Array"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(414, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 32)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Use speaker height in place of ceiling height for"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(411, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Control 60 pendant speakers"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EVDAZAParams
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(570, 447)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdSpkrMdl)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.txtProjectName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EVDAZAParams"
        Me.ShowInTaskbar = False
        Me.Text = "EVDAZAParams"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProjectName As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblUnits As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdSpkrMdl As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSqEdge2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSqEdge14 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSqEdge As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSqMax20 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSqMax14 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHexEdge17 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHexEdge10 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHexEdge As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHexMax26 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHexMax12 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RdoSquare As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoHex As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
