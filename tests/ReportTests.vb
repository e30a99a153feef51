Imports System.Text.RegularExpressions

''' <summary>
''' The design report: FrmPrintPreview's page as PrintPreview shows it, and printing it.
''' </summary>
Public Class ReportTests
    Inherits FormTest

    ''' <summary>
    ''' The page's lines with their runs of spaces folded to one.
    ''' </summary>
    Private Shared Function Page(preview As PrintPreview) As String
        ' PageText prints the page to PostScript and reads it back as text with Ghostscript.
        ' Folding runs of spaces and tabs to one space makes each label and value compare
        ' single-spaced.
        Return Regex.Replace(PageText(preview.PrintPreviewControl1.Document), "[ \t]+", " ")
    End Function

    <Fact>
    Sub Report_ShowsTheLayoutLevelsAndPower_AndTheZoomListZooms()
        OnUiThread(
            Sub()
                ' StartMain with English units gives the feet labels, and SquareMaxOverlap gives
                ' the Demo Hall square design.
                Dim preview As PrintPreview = NewDesign(StartMain("english", "4"), AddressOf SquareMaxOverlap)
                Dim text As String = Page(preview)
                For Each line In {"Project Name: Demo Hall", "Layout Type: Square", "Room Length (feet): 40", "Listener Height (feet): 4",
                                  "Number of Speakers: 12", "Number of Rows: 3", "Number of Columns: 4", "Row Spacing (feet): 10.8",
                                  "Row Distance from Each Side Wall (feet): 4.2", "Column Distance from Each End Wall (feet): 3.8",
                                  "Maximum Continuous Average SPL (Pink Noise, dB): 97.7", "Maximum Continuous Peak SPL (Pink Noise, dB): 103.7",
                                  "Maximum Continuous Average SPL (music speech, dB): 93.7", "Expected Level Variation (dB): 1.4",
                                  "Recommended Amplifier Power (watts): 43.2"}
                    ' Text extraction can produce the single ﬁ ligature, for example in Amplifier,
                    ' so it is turned back into f and i before matching.
                    Assert.Contains(line, text.Replace("ﬁ", "fi"))
                Next
                ' Picking 50% in the zoom list sets the preview control's Zoom to 0.5.
                preview.CboZoom.SelectedItem = "50%"
                Assert.Equal(0.5, preview.PrintPreviewControl1.Zoom)
            End Sub)
    End Sub

    <Fact>
    Sub Report_OfAHexagonalDesign_StaggersItsRows()
        OnUiThread(
            Sub()
                Dim text As String = Page(NewDesign(StartMain("english", "4"), AddressOf HexMaxOverlap))
                ' Rows 9.4 apart across the width, columns 5.4 along the length: 3 rows by 7 columns,
                ' the odd places 4 x 2 and the even ones 3 x 1.
                For Each line In {"Layout Type: Hexagonal", "Number of Speakers: 11", "Number of Rows: 3", "Number of Columns: 7",
                                  "Row Spacing (feet): 9.4", "Column Spacing (feet): 5.4", "Maximum Continuous Average SPL (Pink Noise, dB): 97.9"}
                    ' The hexagonal design gives fewer speakers than the 12 of the square one,
                    ' with a column spacing listed next to the row spacing.
                    Assert.Contains(line, text)
                Next
            End Sub)
    End Sub

    <Fact>
    Sub Report_Rules_AFractionUpTo0point6KeepsTheCount_AndALoneSpeakerGetsNoAddedLevel()
        OnUiThread(
            Sub()
                ' Metric units and a listener height of 1.2 make every label read in meters.
                StartMain("metric", "1.2")
                Dim report = Function(length As Double, width As Double)
                                 ' The report form is filled field by field without the dialog, so
                                 ' spacing s and count N are chosen directly. Show opens a
                                 ' PrintPreview, and the last one opened is read.
                                 Dim f As New FrmPrintPreview
                                 f.newLayout = 0
                                 f.Square = 0
                                 f.length = length
                                 f.Newwidth = width
                                 f.Newheight = 3
                                 f.speaker = "Control 412C/T -- 8 ohms direct"
                                 f.Power = 20
                                 f.sensitivity = 88
                                 f.s = 8
                                 f.N = 10
                                 f.add_spl = 5.17
                                 f.lisn_hgt = "1.2"
                                 f.Show()
                                 Return Page(Application.OpenForms.OfType(Of PrintPreview).Last)
                             End Function
                ' 28 / 8 is 3.5: three rows, 6 from each side wall; 30 / 8 is 3.75: four columns, 3 from each end.
                Dim grid As String = report(30, 28)
                ' Twelve speakers is 3 rows times 4 columns, not the N of 10 that was passed in.
                For Each line In {"Number of Speakers: 12", "Number of Rows: 3", "Number of Columns: 4",
                                  "Row Distance from Each Side Wall (meters): 6.0", "Column Distance from Each End Wall (meters): 3.0"}
                    Assert.Contains(line, grid)
                Next
                ' One speaker: 88 + 10 log 20 - 20 log (3 - 1.2), without the 5.17 dB a grid adds.
                Dim lone As String = report(10, 2)
                ' The 10 by 2 room holds one speaker, so row spacing reads N/A. 88 + 13.0 - 5.1
                ' gives 95.9.
                For Each line In {"Number of Speakers: 1", "Row Spacing (meters): N/A", "Maximum Continuous Average SPL (Pink Noise, dB): 95.9"}
                    Assert.Contains(line, lone)
                Next
            End Sub)
    End Sub

    <Fact>
    Sub Print_SendsThePageToThePrinter_AndTheReportFormsPrintOpensAPreview()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                Dim preview As PrintPreview = NewDesign(main, AddressOf SquareMaxOverlap)
                ' Printed PDFs are looked for in EVDAZA_PDF_DIR, or in PDF under HOME when that
                ' variable is unset.
                Dim folder As String = If(Environment.GetEnvironmentVariable("EVDAZA_PDF_DIR"), IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"))
                ' started is set one second early, so a file written within the same second as the
                ' click still counts as new.
                Dim started As Date = Now.AddSeconds(-1)
                ' The print dialog is accepted with OK and no path, and Empty shows that no error
                ' message came up.
                Assert.Empty(Messages(Sub() AnswerCommonDialog(Sub() preview.BtnPrint.PerformClick(), Nothing, "OK")))
                Dim printed As IO.FileInfo = Nothing
                Dim giveUp As Date = Now.AddSeconds(30)
                Do While printed Is Nothing AndAlso Now < giveUp
                    Threading.Thread.Sleep(200)
                    Application.DoEvents()
                    ' Only a non-empty PDF written since started counts, so older files and a file
                    ' still at zero length are passed over.
                    If IO.Directory.Exists(folder) Then printed = New IO.DirectoryInfo(folder).GetFiles("*.pdf").FirstOrDefault(Function(p) p.LastWriteTime >= started AndAlso p.Length > 0)
                Loop
                Assert.NotNull(printed)
                ' The extra half second lets the writer finish the file before pdftotext reads it.
                Threading.Thread.Sleep(500)
                Assert.Matches("Number of Speakers:\s+12", Run("pdftotext", printed.FullName & " -"))
                ' The program goes on: the preview draws again.
                preview.PrintPreviewControl1.Refresh()
                Application.DoEvents()

                ' Print on the report form opens a second PrintPreview next to the first one.
                Application.OpenForms.OfType(Of FrmPrintPreview).Single.MnuPrint.PerformClick()
                Assert.Equal(2, Application.OpenForms.OfType(Of PrintPreview).Count)
            End Sub)
    End Sub
End Class
