Partial Class EVDAZAMain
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
        ' whenever your form is closed (or part of it) remove the form
        'if you don't, when you close the application, entire app wont close
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEVDAZA As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEVDAZANew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEVDAZASubWoofer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEVDAZAPreferences As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelpEVDAZA As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents MenuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents tmrGarbageCollection As System.Windows.Forms.Timer
    Friend WithEvents MnuWindows As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EVDAZAMain))
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuFile = New System.Windows.Forms.MenuItem()
        Me.menuFileOpen = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuFileExit = New System.Windows.Forms.MenuItem()
        Me.MenuEVDAZA = New System.Windows.Forms.MenuItem()
        Me.MenuEVDAZANew = New System.Windows.Forms.MenuItem()
        Me.MenuEVDAZASubWoofer = New System.Windows.Forms.MenuItem()
        Me.MenuEVDAZAPreferences = New System.Windows.Forms.MenuItem()
        Me.MnuWindows = New System.Windows.Forms.MenuItem()
        Me.MenuHelp = New System.Windows.Forms.MenuItem()
        Me.MenuHelpEVDAZA = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmrGarbageCollection = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MenuEVDAZA, Me.MnuWindows, Me.MenuHelp})
        '
        'MenuFile
        '
        Me.MenuFile.Index = 0
        Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFileOpen, Me.MenuItem6, Me.MenuFileExit})
        Me.MenuFile.Text = "File"
        '
        'menuFileOpen
        '
        Me.menuFileOpen.Index = 0
        Me.menuFileOpen.Text = "Open"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "-"
        '
        'MenuFileExit
        '
        Me.MenuFileExit.Index = 2
        Me.MenuFileExit.Text = "Exit"
        '
        'MenuEVDAZA
        '
        Me.MenuEVDAZA.Index = 1
        Me.MenuEVDAZA.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEVDAZANew, Me.MenuEVDAZASubWoofer, Me.MenuEVDAZAPreferences})
        Me.MenuEVDAZA.Text = "Distributed System Design"
        '
        'MenuEVDAZANew
        '
        Me.MenuEVDAZANew.Index = 0
        Me.MenuEVDAZANew.Text = "New Design"
        '
        'MenuEVDAZASubWoofer
        '
        Me.MenuEVDAZASubWoofer.Index = 1
        Me.MenuEVDAZASubWoofer.Text = "Subwoofer utility"
        '
        'MenuEVDAZAPreferences
        '
        Me.MenuEVDAZAPreferences.Index = 2
        Me.MenuEVDAZAPreferences.Text = "Preferences"
        '
        'MnuWindows
        '
        Me.MnuWindows.Index = 2
        Me.MnuWindows.MdiList = True
        Me.MnuWindows.Text = "Windows"
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 3
        Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHelpEVDAZA, Me.MenuItem2})
        Me.MenuHelp.Text = "Help"
        '
        'MenuHelpEVDAZA
        '
        Me.MenuHelpEVDAZA.Index = 0
        Me.MenuHelpEVDAZA.Text = "About Distributed System"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "ShowForms"
        Me.MenuItem2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(176, 144)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(304, 216)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'tmrGarbageCollection
        '
        Me.tmrGarbageCollection.Enabled = True
        Me.tmrGarbageCollection.Interval = 20000
        '
        'EVDAZAMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(624, 452)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.mnuMain
        Me.Name = "EVDAZAMain"
        Me.Text = "Distributed System Design"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
