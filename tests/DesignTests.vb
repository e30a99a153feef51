''' <summary>
''' Drives the EVDAZAParams design dialog end to end on the shared UI thread. Each test starts the
''' main window through StartMain with English units and a listener height of 4, then opens the
''' dialog from the menu, from a saved file or from Revise on the report. Answer then fills the
''' dialog step by step. The checks cover the computed spacing and count, the messages that keep a
''' refused dialog open, the tab-separated file that Save writes and Open reads, and which
''' PrintPreview and FrmPrintPreview windows are open afterwards.
''' </summary>
Public Class DesignTests
    Inherits FormTest

    <Fact>
    Sub NewDesign_ComputesSpacingAndCount_ClosesWithOK_AndOpensTheReport()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                ' These values are copied out inside the step, because the asserts run only after
                ' Answer returns, by which time OK has ended the dialog.
                Dim s, n As Double
                Dim result As DialogResult
                Answer(Of EVDAZAParams)(Sub() main.MenuEVDAZANew.PerformClick(),
                                        Sub(p)
                                            ' SquareMaxOverlap fills in Demo Hall, 40 by 30 feet
                                            ' with a 10 foot ceiling and the 8124 on the 3W tap,
                                            ' then picks the square layout with maximum overlap.
                                            SquareMaxOverlap(p)
                                            p.btnOK.PerformClick()
                                            s = p.s
                                            n = p.N
                                            result = p.DialogResult
                                        End Sub)
                ' The 8124 spreads 122 degrees: s = (10 - 4) * tan(61 degrees), N = area / s^2.
                Assert.Equal(6 * Math.Tan(61 * Math.PI / 180), s, 3)
                ' 1200 is the 40 by 30 floor area in square feet. With s about 10.82 and s squared
                ' about 117.2, N comes to about 10.24.
                Assert.Equal(1200 / s ^ 2, n, 3)
                Assert.Equal(DialogResult.OK, result)
                ' Single proves that OK opened exactly one report preview, which the dialog result
                ' alone does not show.
                Assert.Single(Application.OpenForms.OfType(Of PrintPreview))
            End Sub)
    End Sub

    <Fact>
    Sub NewDesign_RefusedEntries_KeepTheDialogOpenWithItsInput()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                ' Every room-size message starts with this line, and the rule that failed follows
                ' it after a line break.
                Const Dimensions As String = "Please check room dimensions." & vbCrLf
                ' Each entry is a step of its own, so the dialog's loop runs between them and would
                ' close a dialog that a refused OK let go.
                Dim refused = Function(change As Action(Of EVDAZAParams), message As String) New Action(Of EVDAZAParams)(
                    Sub(p)
                        change(p)
                        ' Messages returns the text of every message box the click raised, so
                        ' comparing it with a one-element array also proves that exactly one box
                        ' appeared.
                        Assert.Equal({message}, Messages(Sub() p.btnOK.PerformClick()))
                        ' A result of None means the refused OK set no result, so the modal loop
                        ' keeps the dialog open for the next step.
                        Assert.Equal(DialogResult.None, p.DialogResult)
                    End Sub)
                ' All steps act on one dialog, and each change stays in place for the next step.
                ' After DemoHall every field is valid, so each refused step breaks only the rule
                ' it names, and the following step repairs that rule while breaking the next one.
                Answer(Of EVDAZAParams)(Sub() main.MenuEVDAZANew.PerformClick(),
                    AddressOf DemoHall,
                    refused(Sub(p) p.RdoSquare.Checked = True, "Please check your layout and spacing selections."),
                    refused(Sub(p)
                                p.rdoSqMax14.Checked = True
                                p.txtLength.Text = "forty"
                            End Sub, "Length, width and height must be numeric."),
                    refused(Sub(p) p.txtLength.Text = "-40", "Length, width and height must be numeric and greater than 0."),
                    refused(Sub(p) p.txtLength.Text = "20", Dimensions & "Length must be greater than width."),
                    refused(Sub(p)
                                p.txtLength.Text = "40"
                                p.txtWidth.Text = "0"
                            End Sub, Dimensions & "Zero dimensions are not allowed."),
                    refused(Sub(p)
                                p.txtWidth.Text = "30"
                                ' A ceiling of 4 equals the listener height that StartMain stored,
                                ' so an equal height is refused as well as a lower one.
                                p.txtHeight.Text = "4"
                            End Sub, Dimensions & "Ceiling height must be greater than listener height."),
                    refused(Sub(p)
                                p.txtHeight.Text = "10"
                                ' Having no model selected is refused, and the dashed line in the
                                ' next step gets the same message.
                                p.cmdSpkrMdl.SelectedIndex = -1
                            End Sub, "Please check your speaker selection."),
                    refused(Sub(p) p.cmdSpkrMdl.SelectedItem = "-------------------------------------------------------------", "Please check your speaker selection."),
                    refused(Sub(p)
                                p.cmdSpkrMdl.SelectedItem = "8124 -- 3W tap"
                                p.rdoHex.Checked = True
                                p.rdoHexMax12.Checked = True
                                ' With the speaker set back, a 10 foot width is too narrow for the
                                ' hexagonal layout, and the message suggests a square layout
                                ' instead.
                                p.txtWidth.Text = "10"
                            End Sub, "This room is too narrow for the Hexagonal layout selected." & vbCrLf & "Please choose a Square layout."),
                    Sub(p)
                        ' The name typed by DemoHall in the first step is still there after nine
                        ' refusals, which shows that a refused OK keeps the input.
                        Assert.Equal("Demo Hall", p.txtProjectName.Text)
                        p.BtnCancel.PerformClick()
                    End Sub)
                ' Cancel ends the dialog without opening any report.
                Assert.Empty(Application.OpenForms.OfType(Of PrintPreview))
            End Sub)
    End Sub

    <Fact>
    Sub SaveDesign_FromBothReportWindows_WritesTheNineFields()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                ' NewDesign returns the PrintPreview, and a FrmPrintPreview opens along with it,
                ' which Single picks up below.
                Dim preview As PrintPreview = NewDesign(main, AddressOf SquareMaxOverlap)
                Dim report As FrmPrintPreview = Application.OpenForms.OfType(Of FrmPrintPreview).Single
                ' Separate temporary names keep one save from overwriting the other, so each file
                ' proves its own window's Save.
                Dim fromPreview As String = NewFile(), fromReport As String = NewFile()
                AnswerCommonDialog(Sub() preview.BtnSave.PerformClick(), fromPreview, "Save")
                AnswerCommonDialog(Sub() report.MnuSave.PerformClick(), fromReport, "Save")
                ' The file holds nine tab-separated fields with no line ending: name, today's
                ' short date, length, width and height, the speaker, then three values for the
                ' layout choices.
                Dim expected As String = String.Join(vbTab, "Demo Hall", FormatDateTime(Now, DateFormat.ShortDate), "40", "30", "10", "8124 -- 3W tap", "0", "0", "-1")
                Assert.Equal(expected, IO.File.ReadAllText(fromPreview))
                Assert.Equal(expected, IO.File.ReadAllText(fromReport))
            End Sub)
    End Sub

    <Fact>
    Sub OpenDesign_RefusesAShortFile_FillsNewDesign_AndOKOpensTheReport()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                Dim file As String = NewFile()
                ' This file has only three fields, so Open must refuse it with a message naming
                ' the path and must not show the dialog.
                IO.File.WriteAllText(file, String.Join(vbTab, "Hex Room", "01/02/2026", "44"))
                Assert.Equal({"The file " & file & " is not a Distributed System Design file."},
                             Messages(Sub() AnswerCommonDialog(Sub() main.menuFileOpen.PerformClick(), file, "Open")))
                Assert.Empty(Application.OpenForms.OfType(Of EVDAZAParams))
                ' In the full nine-field file, the last three fields 1, -1 and 3 come back below
                ' as rdoHex and rdoHexEdge10 checked.
                IO.File.WriteAllText(file, String.Join(vbTab, "Hex Room", "01/02/2026", "44", "33", "11", "Control 412C/T -- 15W tap", "1", "-1", "3"))
                Dim loaded As String = Nothing
                ' AnswerCommonDialog sits inside Answer's start, so the file dialog is answered
                ' first and the design dialog that Open then shows is answered second.
                Answer(Of EVDAZAParams)(Sub() AnswerCommonDialog(Sub() main.menuFileOpen.PerformClick(), file, "Open"),
                                        Sub(p)
                                            loaded = String.Join("|", p.txtProjectName.Text, p.txtDate.Text, p.txtLength.Text, p.txtWidth.Text, p.txtHeight.Text, p.cmdSpkrMdl.SelectedItem, p.rdoHex.Checked, p.rdoHexEdge10.Checked)
                                            p.btnOK.PerformClick()
                                        End Sub)
                Assert.Equal("Hex Room|01/02/2026|44|33|11|Control 412C/T -- 15W tap|True|True", loaded)
        ' The report window takes the project name as its title.
        Assert.Equal("Hex Room", Application.OpenForms.OfType(Of PrintPreview).Single.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ReviseDesign_ClosesTheOldReport_ReopensNewDesignFilled_AndOKOpensANewReport()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                Dim preview As PrintPreview = NewDesign(main, AddressOf HexMaxOverlap)
                Dim oldReport As FrmPrintPreview = Application.OpenForms.OfType(Of FrmPrintPreview).Single
                Dim loaded As String = Nothing
                ' IsDisposed is read while the revised dialog is still open, so True shows that
                ' Revise closed the old FrmPrintPreview before the new design was confirmed.
                Answer(Of EVDAZAParams)(Sub() preview.BtnRevise.PerformClick(),
                                        Sub(p)
                                            loaded = String.Join("|", oldReport.IsDisposed, p.txtProjectName.Text, p.txtLength.Text, p.txtWidth.Text, p.txtHeight.Text, p.cmdSpkrMdl.SelectedItem, p.rdoHex.Checked, p.rdoHexMax12.Checked)
                                            p.btnOK.PerformClick()
                                        End Sub)
                Assert.Equal("True|Demo Hall|40|30|10|8124 -- 3W tap|True|True", loaded)
                ' After OK there is exactly one FrmPrintPreview, the new one. The old PrintPreview
                ' stays open next to the new one, which is why two are counted.
                Assert.Single(Application.OpenForms.OfType(Of FrmPrintPreview))
                Assert.Equal(2, Application.OpenForms.OfType(Of PrintPreview).Count)
            End Sub)
    End Sub
End Class
