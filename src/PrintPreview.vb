''' <summary>
''' Preview window for a finished design. Its write-only properties carry the design's parameters so
''' that Save can write them out and Revise can reload them into EVDAZAParams.
''' </summary>
Public Class PrintPreview

    ''' <summary>
    ''' Registering the form in FormsCollection.Forms lets BtnRevise find open windows by their Name
    ''' and close or reuse them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        FormsCollection.Forms.Add(Me)

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' -1 marks the layout, square and hex choices as not set; Save then writes -1 for them and
    ''' Revise checks no layout option.
    ''' </summary>
    Private mLayout As Integer = -1
    Private mSquare As Integer = -1
    Private mHex As Integer = -1
    Private mlength As Double
    Private mwidth As Double
    Private mheight As Double
    Private mspeaker As String
    Private mAlpha As Double
    Private mPower As Double
    Private msensitivity As Double
    Private ms As Double
    Private mN As Double
    Private ma As Double
    Private mb As Double
    Private madd_spl As Double
    Private sLayout_type As String
    Private sSpacingSelection As String
    Private sVariation As String
    Private mProjectName As String
    Private mProjectDate As String
    ''' <summary>
    ''' Set from Globals.LH when the form is created, so it holds the shared value of that moment
    ''' unless lisn_hgt is assigned later.
    ''' </summary>
    Private mlisn_hgt As String = Globals.LH
    Private sDecSep As String
    ''' <summary>
    ''' Callers fill these write-only properties after construction; Save and Revise read the values
    ''' back from the fields, and nothing here checks them.
    ''' </summary>
    Public WriteOnly Property ProjectName() As String
        Set(ByVal Value As String)
            mProjectName = Value
        End Set
    End Property
    Public WriteOnly Property ProjectDate() As String
        Set(ByVal Value As String)
            mProjectDate = Value
        End Set
    End Property
    Public WriteOnly Property newLayout() As Integer
        Set(ByVal Value As Integer)
            mLayout = Value
        End Set
    End Property
    Public WriteOnly Property Square() As Integer
        Set(ByVal Value As Integer)
            mSquare = Value
        End Set
    End Property
    Public WriteOnly Property Hex() As Integer
        Set(ByVal Value As Integer)
            mHex = Value
        End Set
    End Property
    Public WriteOnly Property length() As Double
        Set(ByVal Value As Double)
            mlength = Value
        End Set
    End Property
    Public WriteOnly Property Newwidth() As Double
        Set(ByVal Value As Double)
            mwidth = Value
        End Set
    End Property
    Public WriteOnly Property Newheight() As Double
        Set(ByVal Value As Double)
            mheight = Value
        End Set
    End Property
    Public WriteOnly Property speaker() As String
        Set(ByVal Value As String)
            mspeaker = Value
        End Set
    End Property
    Public WriteOnly Property Alpha() As Double
        Set(ByVal Value As Double)
            mAlpha = Value
        End Set
    End Property
    Public WriteOnly Property Power() As Double
        Set(ByVal Value As Double)
            mPower = Value
        End Set
    End Property
    Public WriteOnly Property sensitivity() As Double
        Set(ByVal Value As Double)
            msensitivity = Value
        End Set
    End Property
    Public WriteOnly Property s() As Double
        Set(ByVal Value As Double)
            ms = Value
        End Set
    End Property
    Public WriteOnly Property N() As Double
        Set(ByVal Value As Double)
            mN = Value
        End Set
    End Property
    Public WriteOnly Property a() As Double
        Set(ByVal Value As Double)
            ma = Value
        End Set
    End Property
    Public WriteOnly Property b() As Double
        Set(ByVal Value As Double)
            mb = Value
        End Set
    End Property
    Public WriteOnly Property add_spl() As Double
        Set(ByVal Value As Double)
            madd_spl = Value
        End Set
    End Property
    Public WriteOnly Property Layout_type() As String
        Set(ByVal Value As String)
            sLayout_type = Value
        End Set
    End Property
    Public WriteOnly Property SpacingSelection() As String
        Set(ByVal Value As String)
            sSpacingSelection = Value
        End Set
    End Property
    Public WriteOnly Property Variation() As String
        Set(ByVal Value As String)
            sVariation = Value
        End Set
    End Property


    ''' <summary>
    ''' Declared without a type, so it accepts any value, which is converted to String when stored
    ''' in mlisn_hgt.
    ''' </summary>
    Public WriteOnly Property lisn_hgt()
        Set(ByVal Value)
            mlisn_hgt = Value
        End Set
    End Property

    Private Sub PrintPreview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        PrintPreviewControl1.Tag = "Release"


    End Sub

    ''' <summary>
    ''' Places the preview below the zoom box with 50-pixel margins: for an 800 by 600 form with the
    ''' box at Top 10, Height 21, the preview gets Width 750, Height 519 and Top 33. Selecting
    ''' "100%" also raises SelectedIndexChanged when that item is in the list, which sets the same
    ''' zoom.
    ''' </summary>
    Private Sub PrintPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'the load form sets initial scaling
        PrintPreviewControl1.Width = Me.Width - 50
        PrintPreviewControl1.Height = Me.Height - CboZoom.Top - CboZoom.Height - 50
        PrintPreviewControl1.Top = CboZoom.Top + CboZoom.Height + 2
        PrintPreviewControl1.Zoom = 1.0
        CboZoom.SelectedItem = "100%"
    End Sub

    ''' <summary>
    ''' Repeats the size part of the Load layout on every resize; Top stays as Load set it.
    ''' </summary>
    Private Sub PrintPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'resize form
        PrintPreviewControl1.Width = Me.Width - 50
        PrintPreviewControl1.Height = Me.Height - CboZoom.Top - CboZoom.Height - 50
    End Sub

    ''' <summary>
    ''' Maps the selected text to the control's zoom factor, e.g. "150%" gives 1.5; any other text
    ''' leaves the zoom unchanged.
    ''' </summary>
    Private Sub CboZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboZoom.SelectedIndexChanged
        'use zoom based upon which option is selected
        Dim mvalue As String
        mvalue = CboZoom.SelectedItem
        Select Case mvalue
            Case "10%"
                PrintPreviewControl1.Zoom = 0.1
            Case "25%"
                PrintPreviewControl1.Zoom = 0.25
            Case "50%"
                PrintPreviewControl1.Zoom = 0.5
            Case "75%"
                PrintPreviewControl1.Zoom = 0.75
            Case "100%"
                PrintPreviewControl1.Zoom = 1.0
            Case "150%"
                PrintPreviewControl1.Zoom = 1.5
            Case "200%"
                PrintPreviewControl1.Zoom = 2.0
        End Select

    End Sub

    ''' <summary>
    ''' Sends the previewed document to the printer chosen in the dialog; a cancelled dialog prints
    ''' nothing. Any exception, from the dialog or from printing, is replaced by one generic message
    ''' and its details are dropped.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        'create printer dialog
        Try
            Dim printdialog As New PrintDialog
            printdialog.Document = PrintPreviewControl1.Document
            printdialog.UseEXDialog = True
            If printdialog.ShowDialog = DialogResult.OK Then
                ' The preview control leaves its own controller on the document, which would keep
                ' the page from the printer.
                printdialog.Document.PrintController = New Printing.StandardPrintController
                printdialog.Document.Print()
            End If
        Catch ex As Exception
            MsgBox("Error printing document, please verify that at least one printer is installed")
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Writes a single line of nine tab-separated fields with no line break: name, date, length,
    ''' width, height, speaker, layout, square choice, hex choice. Alpha, Power, the other acoustic
    ''' values and the listening height are not written.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        SaveFileDialog1.Filter = "Distributed System Design Files (*.evdaza)|*.evdaza"
        ' The default file name swaps spaces for underscores, so "Main Hall" becomes
        ' "Main_Hall.evdaza".
        SaveFileDialog1.FileName = Replace(mProjectName, " ", "_") & ".evdaza"
        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            'write given information
            Dim outline As String
            outline = mProjectName & vbTab
            outline = outline & mProjectDate & vbTab
            ' Double.ToString follows the current culture, so 12.5 is written as "12,5" where the
            ' comma is the decimal separator; reading the file back needs the same culture.
            outline = outline & mlength.ToString & vbTab
            outline = outline & mwidth.ToString & vbTab
            outline = outline & mheight.ToString & vbTab
            outline = outline & mspeaker & vbTab
            outline = outline & mLayout & vbTab
            outline = outline & mSquare.ToString & vbTab
            outline = outline & mHex.ToString
            ' FileMode.Create replaces an existing file of that name, so each save overwrites the
            ' whole file.
            Dim fs As New IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)
            Dim w As New Text.UTF8Encoding
            ' UTF-8 may take more than one byte for a character, so the encoder sizes the buffer
            ' and accented letters are kept. The outline always holds eight tabs, so the buffer is
            ' never empty.
            Dim bytedata(w.GetByteCount(outline) - 1) As Byte
            w.GetBytes(outline, 0, outline.Length, bytedata, 0)
            'write buffer to stream; the file is closed even when the write fails
            Try
                fs.Write(bytedata, 0, bytedata.Length)
            Finally
                fs.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Closes the registered FrmPrintPreview windows, loads this design into the parameters form
    ''' and shows it modally. On OK a new FrmPrintPreview is filled from that form's results and
    ''' shown; otherwise the parameters form is closed and disposed.
    ''' </summary>
    Private Sub BtnRevise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRevise.Click

        ' Forms are matched by their Name property, not by their type.
        For Each f As Form In FormsCollection.Forms
            If f.Name = "FrmPrintPreview" Then
                f.Close()
                f.Dispose()
            End If
        Next

        Dim frmEVDAZA As EVDAZAParams
        Dim FrmReady As Boolean = False
        ' Reuses a EVDAZAParams form already registered in FormsCollection instead of opening a
        ' second one. If several match, the last one found wins.
        For Each f As Form In FormsCollection.Forms
            If f.Name = "EVDAZAParams" Then
                FrmReady = True
                frmEVDAZA = f
            End If
        Next
        If Not FrmReady Then
            frmEVDAZA = New EVDAZAParams
        End If
        Dim OkToClose As Boolean = False
        Try
            frmEVDAZA.txtProjectName.Text = mProjectName
            frmEVDAZA.txtDate.Text = mProjectDate
            frmEVDAZA.txtLength.Text = mlength.ToString
            frmEVDAZA.txtWidth.Text = mwidth.ToString
            frmEVDAZA.txtHeight.Text = mheight.ToString
            ' This selects the speaker only when an equal item is in the list.
            frmEVDAZA.cmdSpkrMdl.SelectedItem = mspeaker
            'reload arch/algo and config
            If mLayout = 0 Then
                frmEVDAZA.RdoSquare.Checked = True
                ' Comparing ToString against "0" to "4" matches the integer values, e.g. mSquare =
                ' 2 checks rdoSqEdge; values outside 0 to 4 check nothing.
                Select Case mSquare.ToString
                    Case "0"
                        frmEVDAZA.rdoSqMax14.Checked = True
                    Case "1"
                        frmEVDAZA.rdoSqMax20.Checked = True
                    Case "2"
                        frmEVDAZA.rdoSqEdge.Checked = True
                    Case "3"
                        frmEVDAZA.rdoSqEdge14.Checked = True
                    Case "4"
                        frmEVDAZA.rdoSqEdge2.Checked = True
                End Select
            End If
            If mLayout = 1 Then
                frmEVDAZA.rdoHex.Checked = True
                Select Case mHex.ToString
                    Case "0"
                        frmEVDAZA.rdoHexMax12.Checked = True
                    Case "1"
                        frmEVDAZA.rdoHexMax26.Checked = True
                    Case "2"
                        frmEVDAZA.rdoHexEdge.Checked = True
                    Case "3"
                        frmEVDAZA.rdoHexEdge10.Checked = True
                    Case "4"
                        frmEVDAZA.rdoHexEdge17.Checked = True
                End Select
            End If

            ' ShowDialog blocks until the parameters form closes; only DialogResult.OK leads to a
            ' new preview.
            If frmEVDAZA.ShowDialog(Me) = DialogResult.OK Then
                OkToClose = True
            End If
        Finally
            ' The Finally runs even when filling the form throws, so the parameters form is closed
            ' and disposed on that path too, after which the exception still propagates.
            If OkToClose Then
                Dim frmMaster As New FrmPrintPreview
                ' The new preview takes its values from the parameters form's properties here,
                ' before that form is closed and disposed below.
                frmMaster.newLayout = frmEVDAZA.newLayout
                frmMaster.Square = frmEVDAZA.Square
                frmMaster.Hex = frmEVDAZA.Hex
                frmMaster.length = frmEVDAZA.length
                frmMaster.Newwidth = frmEVDAZA.Newwidth
                frmMaster.Newheight = frmEVDAZA.Newheight
                frmMaster.speaker = frmEVDAZA.speaker
                frmMaster.Alpha = frmEVDAZA.Alpha
                frmMaster.Power = frmEVDAZA.Power
                frmMaster.sensitivity = frmEVDAZA.sensitivity
                frmMaster.s = frmEVDAZA.s
                frmMaster.N = frmEVDAZA.N
                frmMaster.a = frmEVDAZA.a
                frmMaster.b = frmEVDAZA.b
                frmMaster.add_spl = frmEVDAZA.add_spl
                frmMaster.Layout_type = frmEVDAZA.Layout_type
                frmMaster.SpacingSelection = frmEVDAZA.SpacingSelection
                frmMaster.Variation = frmEVDAZA.Variation
                frmMaster.lisn_hgt = frmEVDAZA.lisn_hgt
                frmMaster.ProjectName = frmEVDAZA.ProjectName
                frmMaster.ProjectDate = frmEVDAZA.ProjectDate
                frmEVDAZA.Dispose()
                Try
                    ' Show returns at once, so the parameters form is closed and disposed right
                    ' after the new preview appears, and also when Show throws.
                    frmMaster.Show()
                Finally
                    frmEVDAZA.Close()
                    frmEVDAZA.Dispose()
                End Try
            Else
                frmEVDAZA.Close()
                frmEVDAZA.Dispose()
            End If
        End Try

    End Sub

End Class
