<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubUtility
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnCalc As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnDone As System.Windows.Forms.Button
    Friend WithEvents m_Number As System.Windows.Forms.TextBox
    Friend WithEvents m_model As System.Windows.Forms.ComboBox
    Friend WithEvents m_Connection As System.Windows.Forms.ComboBox
    Friend WithEvents m_bass As System.Windows.Forms.ComboBox
    Friend WithEvents m_Placement As System.Windows.Forms.ComboBox
    Friend WithEvents m_acoustics As System.Windows.Forms.ComboBox
    Friend WithEvents m_total As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblSubwoof As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSubUtility))
        Me.Label1 = New System.Windows.Forms.Label
        Me.m_Number = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.BtnCalc = New System.Windows.Forms.Button
        Me.LblSubwoof = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.m_model = New System.Windows.Forms.ComboBox
        Me.m_Connection = New System.Windows.Forms.ComboBox
        Me.m_bass = New System.Windows.Forms.ComboBox
        Me.m_Placement = New System.Windows.Forms.ComboBox
        Me.m_acoustics = New System.Windows.Forms.ComboBox
        Me.BtnDone = New System.Windows.Forms.Button
        Me.m_total = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter the number of ceiling speakers you are using:"
        '
        'm_Number
        '
        Me.m_Number.Location = New System.Drawing.Point(336, 16)
        Me.m_Number.Name = "m_Number"
        Me.m_Number.Size = New System.Drawing.Size(100, 20)
        Me.m_Number.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(312, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Select the full range ceiling speaker model you are using:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(312, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Select the ceiling speaker connection type:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(312, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Select the quality of bass desired:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 23)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Select anticipated subwoofer placement:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(312, 23)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Select the acoustics of the room:"
        '
        'BtnCalc
        '
        Me.BtnCalc.Location = New System.Drawing.Point(272, 240)
        Me.BtnCalc.Name = "BtnCalc"
        Me.BtnCalc.Size = New System.Drawing.Size(75, 23)
        Me.BtnCalc.TabIndex = 7
        Me.BtnCalc.Text = "Calculate"
        '
        'LblSubwoof
        '
        Me.LblSubwoof.Location = New System.Drawing.Point(16, 280)
        Me.LblSubwoof.Name = "LblSubwoof"
        Me.LblSubwoof.Size = New System.Drawing.Size(472, 23)
        Me.LblSubwoof.TabIndex = 8
        Me.LblSubwoof.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 360)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(432, 23)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Note:  Assumes the use of a subwoofer crossover."
        '
        'm_model
        '
        Me.m_model.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_model.Items.AddRange(New Object() {"-----Select one-----", "8124", "8128 or 8138", "Control 24C Micro or CT Micro", "Control 24C or CT (non-Micro)", "Control 26C or CT (non-Micro)", "Control 42C", "Control 45C or CT", "Control 47C or CT", "Control 47LP", "Control 47HC", "Control 62P", "Control 64P/T", "Control 65P/T", "Control 67P/T", "Control 67HC/T", "Control 226C/T", "Control 227C or CT", "Control 328C or CT", "Control 321C or CT", "Control 322C or CT", "Control 414C/T Micro or Micro Plus", "Control 424C/T", "Control 424LP", "Control 426C/T", "Control 426LP", "Control 426C/T-LS", "Control 442C/T", "Control 445C/T", "Control 447C/T", "Control 447LP", "Control 447HC"})
        Me.m_model.Location = New System.Drawing.Point(336, 48)
        Me.m_model.Name = "m_model"
        Me.m_model.Size = New System.Drawing.Size(272, 21)
        Me.m_model.TabIndex = 2
        '
        'm_Connection
        '
        Me.m_Connection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_Connection.Items.AddRange(New Object() {"-----Select one-----", "Low impedance", "70/100V tapped high (top 2 taps)", "70/100V tapped low (bottom 2 taps)"})
        Me.m_Connection.Location = New System.Drawing.Point(336, 80)
        Me.m_Connection.Name = "m_Connection"
        Me.m_Connection.Size = New System.Drawing.Size(272, 21)
        Me.m_Connection.TabIndex = 3
        '
        'm_bass
        '
        Me.m_bass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_bass.Items.AddRange(New Object() {"-----Select one-----", "Light ambient bass", "General bass", "Superior bass capability"})
        Me.m_bass.Location = New System.Drawing.Point(336, 112)
        Me.m_bass.Name = "m_bass"
        Me.m_bass.Size = New System.Drawing.Size(272, 21)
        Me.m_bass.TabIndex = 4
        '
        'm_Placement
        '
        Me.m_Placement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_Placement.Items.AddRange(New Object() {"-----Select one-----", "Mostly away (more than 4 feet) from walls", "Some near walls, some away from walls", "Mostly near (within 4 feet) of walls"})
        Me.m_Placement.Location = New System.Drawing.Point(336, 144)
        Me.m_Placement.Name = "m_Placement"
        Me.m_Placement.Size = New System.Drawing.Size(272, 21)
        Me.m_Placement.TabIndex = 5
        '
        'm_acoustics
        '
        Me.m_acoustics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_acoustics.Items.AddRange(New Object() {"-----Select one-----", "Fairly dead", "Neither reverberant nor dead", "Fairly reverberant"})
        Me.m_acoustics.Location = New System.Drawing.Point(336, 176)
        Me.m_acoustics.Name = "m_acoustics"
        Me.m_acoustics.Size = New System.Drawing.Size(272, 21)
        Me.m_acoustics.TabIndex = 6
        '
        'BtnDone
        '
        Me.BtnDone.Location = New System.Drawing.Point(272, 320)
        Me.BtnDone.Name = "BtnDone"
        Me.BtnDone.Size = New System.Drawing.Size(75, 23)
        Me.BtnDone.TabIndex = 8
        Me.BtnDone.Text = "Done"
        '
        'm_total
        '
        Me.m_total.Location = New System.Drawing.Point(488, 280)
        Me.m_total.Name = "m_total"
        Me.m_total.Size = New System.Drawing.Size(100, 16)
        Me.m_total.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(472, 23)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Hidden--Number of Control 19CS (or 19CST at 60W tap) subwoofers required for this " & _
        "design:"
        Me.Label9.Visible = False
        '
        'frmSubUtility
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(624, 389)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.m_total)
        Me.Controls.Add(Me.BtnDone)
        Me.Controls.Add(Me.m_acoustics)
        Me.Controls.Add(Me.m_Placement)
        Me.Controls.Add(Me.m_bass)
        Me.Controls.Add(Me.m_Connection)
        Me.Controls.Add(Me.m_model)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblSubwoof)
        Me.Controls.Add(Me.BtnCalc)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.m_Number)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSubUtility"
        Me.ShowInTaskbar = False
        Me.Text = "Subwoofer Utility"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
