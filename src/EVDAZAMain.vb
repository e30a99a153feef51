''' <summary>
''' Main MDI window of the tool. The other handlers find open forms by looking them up by name in
''' FormsCollection.Forms, so each form has to be registered there to be found.
''' </summary>
Public Class EVDAZAMain

    ''' <summary>
    ''' The form registers itself in FormsCollection here, and its Dispose override removes it
    ''' again, so the collection holds only forms that have not yet been disposed.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FormsCollection.Forms.Add(Me)
        'whenever your form is created add it to my collection
        'when your form is closed, remember to remove it!
    End Sub

    ''' <summary>
    ''' Starts a blank design. Any open preview is closed, an open EVDAZAParams is reused or a new one
    ''' is made, and the form is shown modally. Only an OK result opens a new preview.
    ''' </summary>
    Private Sub MenuEVDAZANew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEVDAZANew.Click
        Dim frm As Form
        Dim frmEVDAZAParams As EVDAZAParams
        Dim blnShowAgain As Boolean = False
        Dim blnIsLoaded As Boolean = False
        Dim vbDialog As DialogResult
        Dim frmMaster As FrmPrintPreview
        ' new design selected
        'Close the print preview if it is still open

        For Each frm In FormsCollection.Forms
            ' The match is on the form's Name text, so renaming the form in the designer means
            ' this string must change too.
            If frm.Name = "FrmPrintPreview" Then
                frm.Close()
                frm.Dispose()
            End If
        Next

        'Check whether EVDAZA usage is already open
        For Each frm In FormsCollection.Forms
            If frm.Name = "EVDAZAParams" Then
                blnShowAgain = True
                frmEVDAZAParams = CType(frm, EVDAZAParams)
            End If
        Next

        If Not blnShowAgain Then frmEVDAZAParams = New EVDAZAParams()

        Try
            ' The Finally block runs even if ShowDialog throws. blnIsLoaded is then still False,
            ' so the parameter form is closed and no preview opens.
            vbDialog = System.Windows.Forms.DialogResult.None
            vbDialog = frmEVDAZAParams.ShowDialog(Me)
            If vbDialog = DialogResult.OK Then
                blnIsLoaded = True
            End If
        Finally
            If blnIsLoaded = True Then
                ' The preview only gets the values copied below. A new setting on EVDAZAParams must
                ' be added here and in the same block in menuFileOpen_Click.
                frmMaster = New FrmPrintPreview()
                frmMaster.newLayout = frmEVDAZAParams.newLayout
                frmMaster.Square = frmEVDAZAParams.Square
                frmMaster.Hex = frmEVDAZAParams.Hex
                frmMaster.length = frmEVDAZAParams.length
                frmMaster.Newwidth = frmEVDAZAParams.Newwidth
                frmMaster.Newheight = frmEVDAZAParams.Newheight
                frmMaster.speaker = frmEVDAZAParams.speaker
                frmMaster.Alpha = frmEVDAZAParams.Alpha
                frmMaster.Power = frmEVDAZAParams.Power
                frmMaster.sensitivity = frmEVDAZAParams.sensitivity
                frmMaster.s = frmEVDAZAParams.s
                frmMaster.N = frmEVDAZAParams.N
                frmMaster.a = frmEVDAZAParams.a
                frmMaster.b = frmEVDAZAParams.b
                frmMaster.add_spl = frmEVDAZAParams.add_spl
                frmMaster.Layout_type = frmEVDAZAParams.Layout_type
                frmMaster.SpacingSelection = frmEVDAZAParams.SpacingSelection
                frmMaster.Variation = frmEVDAZAParams.Variation
                frmMaster.lisn_hgt = frmEVDAZAParams.lisn_hgt
                frmMaster.ProjectName = frmEVDAZAParams.ProjectName
                frmMaster.ProjectDate = frmEVDAZAParams.ProjectDate

                frmEVDAZAParams.Dispose()
                Try
                    frmMaster.Show()
                Finally
                    frmEVDAZAParams.Close()
                    frmEVDAZAParams.Dispose()
                End Try
            Else
                frmEVDAZAParams.Close()
                frmEVDAZAParams.Dispose()
            End If
        End Try
        frm = Nothing
        blnShowAgain = False
        frmEVDAZAParams = Nothing
        blnIsLoaded = False
        frmMaster = Nothing

    End Sub

    Private Sub MenuHelpEVDAZA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpEVDAZA.Click
        Dim this_form As New FrmAbout()
        Dim vbDialog As DialogResult
        Try
            vbDialog = this_form.ShowDialog(Me)
            If vbDialog = DialogResult.OK Then
            End If
        Finally
            this_form.Close()
            this_form.Dispose()
            this_form = Nothing
        End Try
    End Sub

    Private Sub MenuEVDAZAPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEVDAZAPreferences.Click

        Dim frmPrefs As New frmPreferences
        Dim vbDialog As DialogResult
        Try
            vbDialog = frmPrefs.ShowDialog(Me)
            If vbDialog = DialogResult.OK Then
            End If
        Finally
            frmPrefs.Close()
            frmPrefs.Dispose()
            frmPrefs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Startup. Creates the registry hive if it is missing and reads units, LH and Welcome. It ends
    ''' the program if the hive cannot be made or if preferences are cancelled.
    ''' </summary>
    Private Sub EVDAZAMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strError As String
        Dim bDoPrefs As Boolean = False
        Dim frmprefs As frmPreferences
        Dim strDecimal As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        Dim strLanguage As String = System.Globalization.RegionInfo.CurrentRegion.DisplayName
        Me.WindowState = FormWindowState.Maximized

        If Not Globals.CheckRegExists() Then
            If Not Globals.CreateRegistryHive(strError) Then
                MsgBox("Error creating required Registry values " + vbCr + strError)
                End
            End If
        End If

        'Get the data from the Registry
        Dim strUnits As String = Globals.GetRegistryEntry("UNITS")
        Dim strLH As String = Globals.GetRegistryEntry("LH")
        Dim strShowWelcome As String = Globals.GetRegistryEntry("Welcome")

        ' No entries exist or values incorrectly entered, must set preferences
        If Len(Trim(strUnits)) = 0 Or Len(Trim(strLH)) = 0 Then
            ' The values are read from the registry again after OK, so the preferences dialog is
            ' expected to have stored them there itself.
            frmprefs = New frmPreferences
            Dim vbDialog As DialogResult
            Try
                vbDialog = frmprefs.ShowDialog(Me)
                If vbDialog = DialogResult.OK Then
                    strUnits = Globals.GetRegistryEntry("UNITS")
                    strLH = Globals.GetRegistryEntry("LH")
                    strShowWelcome = Globals.GetRegistryEntry("Welcome")
                    Globals.Units = strUnits
                    Globals.LH = strLH
                    Globals.ShowWelcome = strShowWelcome
                Else
                    MsgBox("Preferences must be set, please restart and try again.")
                    End
                End If
            Finally
                frmprefs.Close()
                frmprefs.Dispose()
            End Try
        Else
            Globals.Units = strUnits
            Globals.LH = strLH
            Globals.ShowWelcome = strShowWelcome
        End If

        ' A blank Welcome is taken as "1" and written back, so the splash shows and the next start
        ' finds a value.
        If Len(Trim(strShowWelcome)) = 0 Then
            strShowWelcome = "1"
            Globals.WriteRegistryEntry("Welcome", strShowWelcome, "")
            Globals.ShowWelcome = strShowWelcome
        End If

        ' Now check whether the decimal separator is set correctly, 
        ' if it is not, set preferences, the program will continue to 
        ' use the registry setting which can be changed in the preferences screen 
        bDoPrefs = False

        ' Only LH is checked against the current culture's separator. For example, with "," as the
        ' separator, an LH of "1.2" forces the preferences dialog. Cultures using any other
        ' separator skip the check.
        Select Case strDecimal
            Case "."
                ' And therefore ="," is wrong
                If InStr(strLH, ",") > 0 Then
                    MsgBox("Decimal separator appears to be set incorrectly for the specified language(" + strLanguage + "), please correct in preferences using """ + strDecimal + """ instead of "",""")
                    bDoPrefs = True
                End If
            Case ","
                ' And therefore = "." is wrong
                If InStr(strLH, ".") > 0 Then
                    MsgBox("Decimal separator appears to be set incorrectly for the specified language(" + strLanguage + "), please correct in preferences using """ + strDecimal + """ instead of "".""")
                    bDoPrefs = True
                End If
        End Select

        ' This second pass reads units and LH again but not Welcome. The splash decision keeps the
        ' value read earlier.
        If bDoPrefs Then
            frmprefs = New frmPreferences
            Dim vbDialog As DialogResult
            Try
                vbDialog = frmprefs.ShowDialog(Me)
                If vbDialog = DialogResult.OK Then
                    strUnits = Globals.GetRegistryEntry("UNITS")
                    strLH = Globals.GetRegistryEntry("LH")
                    Globals.Units = strUnits
                    Globals.LH = strLH
                Else
                    MsgBox("Preferences must be set, please restart and try again.")
                    End
                End If
            Finally
                frmprefs.Close()
                frmprefs.Dispose()
            End Try
        End If

        strUnits = Nothing
        strLH = Nothing
        strError = Nothing
        frmprefs = Nothing

        ' Show splash
        If strShowWelcome = "1" Then
            Dim frm As New AppSplash
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    Private Sub MenuEVDAZASubWoofer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEVDAZASubWoofer.Click
        Dim frm As New frmSubUtility
        Dim vbDialog As DialogResult
        Try
            vbDialog = frm.ShowDialog(Me)
            If vbDialog = DialogResult.OK Then
            End If
        Finally
            frm.Close()
            frm.Dispose()
            frm = Nothing
        End Try
    End Sub

    Private Sub MenuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFileExit.Click
        Me.Close() 'closes the form
    End Sub

    ''' <summary>
    ''' Opens a .evdaza file and fills EVDAZAParams from it. The file is UTF-8 text split on tabs: 0
    ''' project name, 1 date, 2 length, 3 width, 4 height, 5 speaker model, 6 layout ("0" square,
    ''' "1" hex), 7 square spacing index, 8 hex spacing index.
    ''' </summary>
    Private Sub menuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileOpen.Click
        Dim frmEVDAZAParams As EVDAZAParams
        Dim frm As Form
        Dim blnShowAgain As Boolean = False
        Dim blnIsLoaded As Boolean = False
        'open a file
        Dim encoding As New System.Text.UTF8Encoding()
        Dim inFile As System.IO.FileStream
        Dim Content As Byte()
        Dim TextString As String
        Dim strArray As String()
        Dim frmMaster As FrmPrintPreview
        'Let user choose a file
        OpenFileDialog1.Filter = "Distributed System Design Files (*.evdaza)|*.evdaza"
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            inFile = New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            'Now read it
            ReDim Content(CInt(inFile.Length - 1))
            inFile.Read(Content, 0, CInt(inFile.Length))
            inFile.Close()
            ' UTF-8 reads the same bytes as ASCII for plain text, and keeps accented letters in a name
            ' or date.
            TextString = encoding.GetString(Content) 'convert from UTF-8 to characters and numbers
            ' A tab inside any field would shift every later field by one position.
            strArray = Split(TextString, vbTab)
            ' A file with fewer than the nine fields is not a design, and the open report stays.
            If UBound(strArray) < 8 Then
                MsgBox("The file " & OpenFileDialog1.FileName & " is not a Distributed System Design file.")
                Exit Sub
            End If
            ' Process by assigning values to screen
            'Close the print preview if it is still open
            Dim vbDialog As DialogResult

            For Each frm In FormsCollection.Forms
                If frm.Name = "FrmPrintPreview" Then
                    frm.Close()
                    frm.Dispose()
                End If
            Next

            'Check whether EVDAZA usage is already open
            For Each frm In FormsCollection.Forms
                If frm.Name = "EVDAZAParams" Then
                    blnShowAgain = True
                    frmEVDAZAParams = CType(frm, EVDAZAParams)
                End If
            Next
            frm = Nothing

            If Not blnShowAgain Then frmEVDAZAParams = New EVDAZAParams()

            Try
                frmEVDAZAParams.txtProjectName.Text = strArray(0)
                frmEVDAZAParams.txtDate.Text = strArray(1)
                frmEVDAZAParams.txtLength.Text = strArray(2)
                frmEVDAZAParams.txtWidth.Text = strArray(3)
                frmEVDAZAParams.txtHeight.Text = strArray(4)
                ' The stored text has to match one of the listed speaker models for this to select
                ' anything.
                frmEVDAZAParams.cmdSpkrMdl.SelectedItem = strArray(5)

                ' A value other than "0" or "1" leaves the layout and spacing buttons as they
                ' were. That matters when an already open EVDAZAParams is reused.
                Select Case strArray(6)
                    Case "0" ' square
                        frmEVDAZAParams.RdoSquare.Checked = True
                        ' The index order must stay in step with the radio buttons listed below,
                        ' or saved files will load the wrong spacing.
                        Select Case strArray(7)
                            ' rdoSqMax14, rdoSqMax20, rdoSqEdge, rdoSqEdge14, rdoSqEdge2
                            Case "0"
                                frmEVDAZAParams.rdoSqMax14.Checked = True
                            Case "1"
                                frmEVDAZAParams.rdoSqMax20.Checked = True
                            Case "2"
                                frmEVDAZAParams.rdoSqEdge.Checked = True
                            Case "3"
                                frmEVDAZAParams.rdoSqEdge14.Checked = True
                            Case "4"
                                frmEVDAZAParams.rdoSqEdge2.Checked = True
                        End Select
                    Case "1" ' hex
                        frmEVDAZAParams.rdoHex.Checked = True
                        ' Index 8 is read only for hex layouts and index 7 only for square ones.
                        ' Even so, files keep both positions so the field numbering stays fixed.
                        Select Case strArray(8)
                            ' rdoHexMax12, rdoHexMax26, rdoHexEdge, rdoHexEdge10, rdoHexEdge17,
                            Case "0"
                                frmEVDAZAParams.rdoHexMax12.Checked = True
                            Case "1"
                                frmEVDAZAParams.rdoHexMax26.Checked = True
                            Case "2"
                                frmEVDAZAParams.rdoHexEdge.Checked = True
                            Case "3"
                                frmEVDAZAParams.rdoHexEdge10.Checked = True
                            Case "4"
                                frmEVDAZAParams.rdoHexEdge17.Checked = True
                        End Select
                End Select

                vbDialog = System.Windows.Forms.DialogResult.None
                vbDialog = frmEVDAZAParams.ShowDialog(Me)
                If vbDialog = DialogResult.OK Then
                    blnIsLoaded = True
                End If
            Finally
                If blnIsLoaded = True Then
                    frmMaster = New FrmPrintPreview()
                    frmMaster.newLayout = frmEVDAZAParams.newLayout
                    frmMaster.Square = frmEVDAZAParams.Square
                    frmMaster.Hex = frmEVDAZAParams.Hex
                    frmMaster.length = frmEVDAZAParams.length
                    frmMaster.Newwidth = frmEVDAZAParams.Newwidth
                    frmMaster.Newheight = frmEVDAZAParams.Newheight
                    frmMaster.speaker = frmEVDAZAParams.speaker
                    frmMaster.Alpha = frmEVDAZAParams.Alpha
                    frmMaster.Power = frmEVDAZAParams.Power
                    frmMaster.sensitivity = frmEVDAZAParams.sensitivity
                    frmMaster.s = frmEVDAZAParams.s
                    frmMaster.N = frmEVDAZAParams.N
                    frmMaster.a = frmEVDAZAParams.a
                    frmMaster.b = frmEVDAZAParams.b
                    frmMaster.add_spl = frmEVDAZAParams.add_spl
                    frmMaster.Layout_type = frmEVDAZAParams.Layout_type
                    frmMaster.SpacingSelection = frmEVDAZAParams.SpacingSelection
                    frmMaster.Variation = frmEVDAZAParams.Variation
                    frmMaster.lisn_hgt = frmEVDAZAParams.lisn_hgt
                    frmMaster.ProjectName = frmEVDAZAParams.ProjectName
                    frmMaster.ProjectDate = frmEVDAZAParams.ProjectDate

                    frmEVDAZAParams.Dispose()
                    Try
                        frmMaster.Show()
                    Finally
                        frmEVDAZAParams.Close()
                        frmEVDAZAParams.Dispose()
                    End Try
                Else
                    frmEVDAZAParams.Close()
                    frmEVDAZAParams.Dispose()
                End If

            End Try

        End If

        TextString = Nothing
        strArray = Nothing
        inFile = Nothing
        Content = Nothing
        encoding = Nothing
        frm = Nothing
        blnShowAgain = False
        frmEVDAZAParams = Nothing
        frmMaster = Nothing

    End Sub


    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click


    End Sub

    ''' <summary>
    ''' Runs every 20 seconds (Interval 20000). A form is closed and disposed only when it has both
    ''' Opacity 0 and Tag "release". A form that wants collecting must set both.
    ''' </summary>
    Private Sub tmrGarbageCollection_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrGarbageCollection.Tick
        'Called on a regular basis to close all released forms which are used for printing
        Dim Frm As Form

        For Each Frm In FormsCollection.Forms
            If Frm.Opacity = 0 And Frm.Tag = "release" Then
                Frm.Close()
                Frm.Dispose()
            End If
        Next
        Frm = Nothing

        'Clean memory at the same time
        System.GC.Collect()
    End Sub
End Class
