Partial Class FrmNewDesign
#Region "Windows Form Designer generated code "

    Public Sub New()
		MyBase.New()
        InitializeComponent()
        FormsCollection.Forms.Add(Me)
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
        FormsCollection.Forms.Remove(Me)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProjectname As System.Windows.Forms.Label
    Friend WithEvents lblProjectDate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbllayouttype As System.Windows.Forms.Label
    Friend WithEvents lblspkrconntype As System.Windows.Forms.Label
    Friend WithEvents lblroomlength As System.Windows.Forms.Label
    Friend WithEvents lblspacingselection As System.Windows.Forms.Label
    Friend WithEvents lblceilingheight As System.Windows.Forms.Label
    Friend WithEvents lblroomwidth As System.Windows.Forms.Label
    Friend WithEvents lblroomspacing As System.Windows.Forms.Label
    Friend WithEvents lbllisthgt As System.Windows.Forms.Label
    Friend WithEvents lblcolumnspacing As System.Windows.Forms.Label
    Friend WithEvents lblcolumndistance As System.Windows.Forms.Label
    Friend WithEvents lblrowdistance As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblnumrows As System.Windows.Forms.Label
    Friend WithEvents lblnumspeakers As System.Windows.Forms.Label
    Friend WithEvents lblnumcols As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblavgsplmusic As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblpksplpink As System.Windows.Forms.Label
	Friend WithEvents lblavgsplpink As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents lblrecamppwr As System.Windows.Forms.Label
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents lblexplvlvar As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents MnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmNewDesign))
Me.Label1 = New System.Windows.Forms.Label
Me.lblProjectname = New System.Windows.Forms.Label
Me.lblProjectDate = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.Label4 = New System.Windows.Forms.Label
Me.Label5 = New System.Windows.Forms.Label
Me.Label6 = New System.Windows.Forms.Label
Me.Label7 = New System.Windows.Forms.Label
Me.Label8 = New System.Windows.Forms.Label
Me.Label9 = New System.Windows.Forms.Label
Me.Label10 = New System.Windows.Forms.Label
Me.Label12 = New System.Windows.Forms.Label
Me.Label13 = New System.Windows.Forms.Label
Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
Me.MainMenu1 = New System.Windows.Forms.MainMenu
Me.MenuItem2 = New System.Windows.Forms.MenuItem
Me.MnuSave = New System.Windows.Forms.MenuItem
Me.MnuClose = New System.Windows.Forms.MenuItem
Me.MnuPrint = New System.Windows.Forms.MenuItem
Me.Label14 = New System.Windows.Forms.Label
Me.lbllayouttype = New System.Windows.Forms.Label
Me.lblspkrconntype = New System.Windows.Forms.Label
Me.lblroomlength = New System.Windows.Forms.Label
Me.lblspacingselection = New System.Windows.Forms.Label
Me.lblceilingheight = New System.Windows.Forms.Label
Me.lblroomwidth = New System.Windows.Forms.Label
Me.lblroomspacing = New System.Windows.Forms.Label
Me.lbllisthgt = New System.Windows.Forms.Label
Me.lblcolumnspacing = New System.Windows.Forms.Label
Me.lblcolumndistance = New System.Windows.Forms.Label
Me.lblrowdistance = New System.Windows.Forms.Label
Me.Label11 = New System.Windows.Forms.Label
Me.Label15 = New System.Windows.Forms.Label
Me.lblnumrows = New System.Windows.Forms.Label
Me.lblnumspeakers = New System.Windows.Forms.Label
Me.lblnumcols = New System.Windows.Forms.Label
Me.Label19 = New System.Windows.Forms.Label
Me.lblavgsplmusic = New System.Windows.Forms.Label
Me.Label21 = New System.Windows.Forms.Label
Me.lblpksplpink = New System.Windows.Forms.Label
Me.lblavgsplpink = New System.Windows.Forms.Label
Me.Label24 = New System.Windows.Forms.Label
Me.Label25 = New System.Windows.Forms.Label
Me.lblrecamppwr = New System.Windows.Forms.Label
Me.Label27 = New System.Windows.Forms.Label
Me.lblexplvlvar = New System.Windows.Forms.Label
Me.Label29 = New System.Windows.Forms.Label
Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
Me.SuspendLayout()
'
'Label1
'
Me.Label1.Location = New System.Drawing.Point(8, 0)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(88, 16)
Me.Label1.TabIndex = 1
Me.Label1.Text = "Project Name:"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblProjectname
'
Me.lblProjectname.Location = New System.Drawing.Point(104, 0)
Me.lblProjectname.Name = "lblProjectname"
Me.lblProjectname.Size = New System.Drawing.Size(232, 16)
Me.lblProjectname.TabIndex = 2
'
'lblProjectDate
'
Me.lblProjectDate.Location = New System.Drawing.Point(440, 0)
Me.lblProjectDate.Name = "lblProjectDate"
Me.lblProjectDate.Size = New System.Drawing.Size(96, 16)
Me.lblProjectDate.TabIndex = 4
'
'Label3
'
Me.Label3.Location = New System.Drawing.Point(344, 0)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(88, 16)
Me.Label3.TabIndex = 3
Me.Label3.Text = "Project Date:"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label2
'
Me.Label2.Location = New System.Drawing.Point(8, 560)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(160, 16)
Me.Label2.TabIndex = 5
Me.Label2.Text = "Type of Speaker/Connection:"
Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label4
'
Me.Label4.Location = New System.Drawing.Point(8, 576)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(160, 16)
Me.Label4.TabIndex = 6
Me.Label4.Text = "Layout Type"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label5
'
Me.Label5.Location = New System.Drawing.Point(8, 592)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(160, 16)
Me.Label5.TabIndex = 7
Me.Label5.Text = "Spacing Selection:"
Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label6
'
Me.Label6.Location = New System.Drawing.Point(8, 608)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(160, 16)
Me.Label6.TabIndex = 8
Me.Label6.Text = "Room Length"
Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label7
'
Me.Label7.Location = New System.Drawing.Point(8, 624)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(160, 16)
Me.Label7.TabIndex = 9
Me.Label7.Text = "Room Width"
Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label8
'
Me.Label8.Location = New System.Drawing.Point(8, 640)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(160, 16)
Me.Label8.TabIndex = 10
Me.Label8.Text = "Ceiling Height"
Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label9
'
Me.Label9.Location = New System.Drawing.Point(280, 640)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(216, 16)
Me.Label9.TabIndex = 11
Me.Label9.Text = "Listener Height"
Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label10
'
Me.Label10.Location = New System.Drawing.Point(280, 624)
Me.Label10.Name = "Label10"
Me.Label10.Size = New System.Drawing.Size(216, 16)
Me.Label10.TabIndex = 12
Me.Label10.Text = "Row Spacing"
Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label12
'
Me.Label12.Location = New System.Drawing.Point(280, 576)
Me.Label12.Name = "Label12"
Me.Label12.Size = New System.Drawing.Size(216, 16)
Me.Label12.TabIndex = 14
Me.Label12.Text = "Row Distance from Each Side Wall"
Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label13
'
Me.Label13.Location = New System.Drawing.Point(280, 592)
Me.Label13.Name = "Label13"
Me.Label13.Size = New System.Drawing.Size(216, 16)
Me.Label13.TabIndex = 15
Me.Label13.Text = "Column Distance from Each End Wall"
Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'MainMenu1
'
Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MnuPrint})
'
'MenuItem2
'
Me.MenuItem2.Index = 0
Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuSave, Me.MnuClose})
Me.MenuItem2.Text = "File"
'
'MnuSave
'
Me.MnuSave.Index = 0
Me.MnuSave.Text = "Save"
'
'MnuClose
'
Me.MnuClose.Index = 1
Me.MnuClose.Text = "Close"
'
'MnuPrint
'
Me.MnuPrint.Index = 1
Me.MnuPrint.Text = "Print"
'
'Label14
'
Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.Label14.Location = New System.Drawing.Point(280, 608)
Me.Label14.Name = "Label14"
Me.Label14.Size = New System.Drawing.Size(216, 16)
Me.Label14.TabIndex = 16
Me.Label14.Text = "Column Spacing"
Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbllayouttype
'
Me.lbllayouttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lbllayouttype.Location = New System.Drawing.Point(168, 576)
Me.lbllayouttype.Name = "lbllayouttype"
Me.lbllayouttype.Size = New System.Drawing.Size(104, 16)
Me.lbllayouttype.TabIndex = 19
'
'lblspkrconntype
'
Me.lblspkrconntype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblspkrconntype.Location = New System.Drawing.Point(168, 560)
Me.lblspkrconntype.Name = "lblspkrconntype"
Me.lblspkrconntype.Size = New System.Drawing.Size(400, 16)
Me.lblspkrconntype.TabIndex = 18
'
'lblroomlength
'
Me.lblroomlength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblroomlength.Location = New System.Drawing.Point(168, 608)
Me.lblroomlength.Name = "lblroomlength"
Me.lblroomlength.Size = New System.Drawing.Size(104, 16)
Me.lblroomlength.TabIndex = 21
'
'lblspacingselection
'
Me.lblspacingselection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblspacingselection.Location = New System.Drawing.Point(168, 592)
Me.lblspacingselection.Name = "lblspacingselection"
Me.lblspacingselection.Size = New System.Drawing.Size(104, 16)
Me.lblspacingselection.TabIndex = 20
'
'lblceilingheight
'
Me.lblceilingheight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblceilingheight.Location = New System.Drawing.Point(168, 640)
Me.lblceilingheight.Name = "lblceilingheight"
Me.lblceilingheight.Size = New System.Drawing.Size(104, 16)
Me.lblceilingheight.TabIndex = 23
'
'lblroomwidth
'
Me.lblroomwidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblroomwidth.Location = New System.Drawing.Point(168, 624)
Me.lblroomwidth.Name = "lblroomwidth"
Me.lblroomwidth.Size = New System.Drawing.Size(104, 16)
Me.lblroomwidth.TabIndex = 22
'
'lblroomspacing
'
Me.lblroomspacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblroomspacing.Location = New System.Drawing.Point(496, 624)
Me.lblroomspacing.Name = "lblroomspacing"
Me.lblroomspacing.Size = New System.Drawing.Size(72, 16)
Me.lblroomspacing.TabIndex = 25
'
'lbllisthgt
'
Me.lbllisthgt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lbllisthgt.Location = New System.Drawing.Point(496, 640)
Me.lbllisthgt.Name = "lbllisthgt"
Me.lbllisthgt.Size = New System.Drawing.Size(72, 16)
Me.lbllisthgt.TabIndex = 24
'
'lblcolumnspacing
'
Me.lblcolumnspacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblcolumnspacing.Location = New System.Drawing.Point(496, 608)
Me.lblcolumnspacing.Name = "lblcolumnspacing"
Me.lblcolumnspacing.Size = New System.Drawing.Size(72, 16)
Me.lblcolumnspacing.TabIndex = 26
'
'lblcolumndistance
'
Me.lblcolumndistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblcolumndistance.Location = New System.Drawing.Point(496, 592)
Me.lblcolumndistance.Name = "lblcolumndistance"
Me.lblcolumndistance.Size = New System.Drawing.Size(72, 16)
Me.lblcolumndistance.TabIndex = 28
'
'lblrowdistance
'
Me.lblrowdistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblrowdistance.Location = New System.Drawing.Point(496, 576)
Me.lblrowdistance.Name = "lblrowdistance"
Me.lblrowdistance.Size = New System.Drawing.Size(72, 16)
Me.lblrowdistance.TabIndex = 27
'
'Label11
'
Me.Label11.Location = New System.Drawing.Point(384, 672)
Me.Label11.Name = "Label11"
Me.Label11.Size = New System.Drawing.Size(120, 16)
Me.Label11.TabIndex = 30
Me.Label11.Text = "Number of Rows"
Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label15
'
Me.Label15.Location = New System.Drawing.Point(384, 656)
Me.Label15.Name = "Label15"
Me.Label15.Size = New System.Drawing.Size(120, 16)
Me.Label15.TabIndex = 29
Me.Label15.Text = "Number of Speakers"
Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblnumrows
'
Me.lblnumrows.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblnumrows.Location = New System.Drawing.Point(512, 672)
Me.lblnumrows.Name = "lblnumrows"
Me.lblnumrows.Size = New System.Drawing.Size(64, 16)
Me.lblnumrows.TabIndex = 32
'
'lblnumspeakers
'
Me.lblnumspeakers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblnumspeakers.Location = New System.Drawing.Point(512, 656)
Me.lblnumspeakers.Name = "lblnumspeakers"
Me.lblnumspeakers.Size = New System.Drawing.Size(64, 16)
Me.lblnumspeakers.TabIndex = 31
'
'lblnumcols
'
Me.lblnumcols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblnumcols.Location = New System.Drawing.Point(512, 688)
Me.lblnumcols.Name = "lblnumcols"
Me.lblnumcols.Size = New System.Drawing.Size(64, 16)
Me.lblnumcols.TabIndex = 34
'
'Label19
'
Me.Label19.Location = New System.Drawing.Point(384, 688)
Me.Label19.Name = "Label19"
Me.Label19.Size = New System.Drawing.Size(120, 16)
Me.Label19.TabIndex = 33
Me.Label19.Text = "Number of Columns"
Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblavgsplmusic
'
Me.lblavgsplmusic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblavgsplmusic.Location = New System.Drawing.Point(320, 688)
Me.lblavgsplmusic.Name = "lblavgsplmusic"
Me.lblavgsplmusic.Size = New System.Drawing.Size(64, 16)
Me.lblavgsplmusic.TabIndex = 40
'
'Label21
'
Me.Label21.Location = New System.Drawing.Point(8, 688)
Me.Label21.Name = "Label21"
Me.Label21.Size = New System.Drawing.Size(312, 16)
Me.Label21.TabIndex = 39
Me.Label21.Text = "Maximum Continuous Average SPL (music/speech, dB)"
Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblpksplpink
'
Me.lblpksplpink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblpksplpink.Location = New System.Drawing.Point(320, 672)
Me.lblpksplpink.Name = "lblpksplpink"
Me.lblpksplpink.Size = New System.Drawing.Size(64, 16)
Me.lblpksplpink.TabIndex = 38
'
'lblavgsplpink
'
Me.lblavgsplpink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblavgsplpink.Location = New System.Drawing.Point(320, 656)
Me.lblavgsplpink.Name = "lblavgsplpink"
Me.lblavgsplpink.Size = New System.Drawing.Size(64, 16)
Me.lblavgsplpink.TabIndex = 37
'
'Label24
'
Me.Label24.Location = New System.Drawing.Point(8, 672)
Me.Label24.Name = "Label24"
Me.Label24.Size = New System.Drawing.Size(312, 16)
Me.Label24.TabIndex = 36
Me.Label24.Text = "Maximum Continuous Peak SPL (Pink Noise, dB)"
Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label25
'
Me.Label25.Location = New System.Drawing.Point(8, 656)
Me.Label25.Name = "Label25"
Me.Label25.Size = New System.Drawing.Size(312, 16)
Me.Label25.TabIndex = 35
Me.Label25.Text = "Maximum Continuous Average SPL (Pink Noise, dB)"
Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblrecamppwr
'
Me.lblrecamppwr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblrecamppwr.Location = New System.Drawing.Point(320, 720)
Me.lblrecamppwr.Name = "lblrecamppwr"
Me.lblrecamppwr.Size = New System.Drawing.Size(64, 16)
Me.lblrecamppwr.TabIndex = 44
'
'Label27
'
Me.Label27.Location = New System.Drawing.Point(8, 720)
Me.Label27.Name = "Label27"
Me.Label27.Size = New System.Drawing.Size(312, 16)
Me.Label27.TabIndex = 43
Me.Label27.Text = "Recommended Amplifier Power (watts)"
Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblexplvlvar
'
Me.lblexplvlvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblexplvlvar.Location = New System.Drawing.Point(320, 704)
Me.lblexplvlvar.Name = "lblexplvlvar"
Me.lblexplvlvar.Size = New System.Drawing.Size(64, 16)
Me.lblexplvlvar.TabIndex = 42
'
'Label29
'
Me.Label29.Location = New System.Drawing.Point(8, 704)
Me.Label29.Name = "Label29"
Me.Label29.Size = New System.Drawing.Size(312, 16)
Me.Label29.TabIndex = 41
Me.Label29.Text = "Expected Level Variation (dB)"
Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'FrmNewDesign
'
Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
Me.ClientSize = New System.Drawing.Size(578, 735)
Me.Controls.Add(Me.lblrecamppwr)
Me.Controls.Add(Me.Label27)
Me.Controls.Add(Me.lblexplvlvar)
Me.Controls.Add(Me.Label29)
Me.Controls.Add(Me.lblavgsplmusic)
Me.Controls.Add(Me.Label21)
Me.Controls.Add(Me.lblpksplpink)
Me.Controls.Add(Me.lblavgsplpink)
Me.Controls.Add(Me.Label24)
Me.Controls.Add(Me.Label25)
Me.Controls.Add(Me.lblnumcols)
Me.Controls.Add(Me.Label19)
Me.Controls.Add(Me.lblnumrows)
Me.Controls.Add(Me.lblnumspeakers)
Me.Controls.Add(Me.Label11)
Me.Controls.Add(Me.Label15)
Me.Controls.Add(Me.lblcolumndistance)
Me.Controls.Add(Me.lblrowdistance)
Me.Controls.Add(Me.lblcolumnspacing)
Me.Controls.Add(Me.lblroomspacing)
Me.Controls.Add(Me.lbllisthgt)
Me.Controls.Add(Me.lblceilingheight)
Me.Controls.Add(Me.lblroomwidth)
Me.Controls.Add(Me.lblroomlength)
Me.Controls.Add(Me.lblspacingselection)
Me.Controls.Add(Me.lbllayouttype)
Me.Controls.Add(Me.lblspkrconntype)
Me.Controls.Add(Me.Label14)
Me.Controls.Add(Me.Label13)
Me.Controls.Add(Me.Label12)
Me.Controls.Add(Me.Label10)
Me.Controls.Add(Me.Label9)
Me.Controls.Add(Me.Label8)
Me.Controls.Add(Me.Label7)
Me.Controls.Add(Me.Label6)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.Label4)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.lblProjectDate)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.lblProjectname)
Me.Controls.Add(Me.Label1)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.MaximizeBox = False
Me.Menu = Me.MainMenu1
Me.MinimizeBox = False
Me.Name = "FrmNewDesign"
Me.ShowInTaskbar = False
Me.Text = "New Design"
Me.ResumeLayout(False)

End Sub
#End Region

End Class
