Imports System.Reflection

' The forms share one thread and the program's shared state, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms from a test. A modal dialog or message box is answered from a timer
''' that runs inside the dialog's own message loop, so no test waits on one.
''' </summary>
Module Ui
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly uiThread As Threading.Thread = StartUiThread()

    Private Function StartUiThread() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each w As Action In work.GetConsumingEnumerable()
                                              w()
                                          Next
                                      End Sub) With {.IsBackground = True}
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs body on the one thread that owns every form, as in the program, and rethrows what it
    ''' threw.
    ''' </summary>
    Sub OnUiThread(body As Action)
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        Assert.True(done.Wait(TimeSpan.FromMinutes(1)), "the test did not end within a minute")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs start, and answers the first visible form that fits once it shows: one step a turn of
    ''' its message loop, so the form must still be open before each step. Fails when no such form
    ''' shows, when it closes before its last step, or with what a step threw.
    ''' </summary>
    Sub AnswerWhere(fits As Func(Of Form, Boolean), start As Action, ParamArray steps As Action(Of Form)())
        Dim f As Form = Nothing
        Dim done As Integer = 0
        Dim busy As Boolean = False
        Dim failure As Exception = Nothing
        Ticking(Sub()
                    If busy OrElse failure IsNot Nothing OrElse done = steps.Length Then Return
                    If f Is Nothing Then f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Visible AndAlso fits(o))
                    If f Is Nothing Then Return
                    busy = True
                    Try
                        Assert.True(f.Visible, "the form closed before step " & (done + 1))
                        steps(done).Invoke(f)
                        done += 1
                    Catch ex As Exception
                        failure = ex
                        f.Close()
                    Finally
                        busy = False
                    End Try
                End Sub, start)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(f IsNot Nothing, "no form showed")
        Assert.True(done = steps.Length, "the form closed before step " & (done + 1))
    End Sub

    Sub Answer(Of T As Form)(start As Action, ParamArray steps As Action(Of T)())
        AnswerWhere(Function(f) TypeOf f Is T, start, steps.Select(Function(s) New Action(Of Form)(Sub(f) s(CType(f, T)))).ToArray)
    End Sub

    ''' <summary>
    ''' Answers one of Mono's common dialogs (file or print): in a file dialog the name box takes
    ''' path, then the button named accept is clicked.
    ''' </summary>
    Sub AnswerCommonDialog(start As Action, path As String, accept As String)
        AnswerWhere(Function(f) f.GetType.Name = "DialogForm", start,
                    Sub(f)
                        If path IsNot Nothing Then
                            f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                        End If
                        f.Controls.OfType(Of Button).First(Function(b) b.Text = accept).PerformClick()
                    End Sub)
    End Sub

    ''' <summary>
    ''' Runs start, closing every message box it shows, and returns their texts in order.
    ''' </summary>
    Function Messages(start As Action) As List(Of String)
        Dim texts As New List(Of String)
        Ticking(Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Visible AndAlso o.GetType.Name = "MessageBoxForm").ToList
                        texts.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        f.Close()
                    Next
                End Sub, start)
        Return texts
    End Function

    ''' <summary>
    ''' Runs start while tick runs every 50 ms in whatever message loop start enters.
    ''' </summary>
    Private Sub Ticking(tick As Action, start As Action)
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub() tick()
            tmr.Start()
            start()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the preferences to the registry as Preferences would and starts the main window as
    ''' the program does; Welcome "0" keeps the splash away.
    ''' </summary>
    Function StartMain(units As String, lh As String) As EVDAZAMain
        Dim err As String = ""
        Globals.CreateRegistryHive(err)
        Globals.WriteRegistryEntry("UNITS", units, err)
        Globals.WriteRegistryEntry("LH", lh, err)
        Globals.WriteRegistryEntry("Welcome", "0", err)
        Dim main As New EVDAZAMain
        main.Show()
        Return main
    End Function

    ''' <summary>
    ''' The text of a printed page: the document is printed to a PostScript file and read back
    ''' with Ghostscript.
    ''' </summary>
    Function PageText(doc As Printing.PrintDocument) As String
        Dim ps As String = IO.Path.GetTempFileName()
        doc.PrinterSettings.PrintToFile = True
        doc.PrinterSettings.PrintFileName = ps
        doc.PrintController = New Printing.StandardPrintController
        doc.Print()
        Return Run("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- " & ps)
    End Function

    Function Run(file As String, args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function

    Function NewFile() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".evdaza")
    End Function
End Module

''' <summary>
''' Tests that open forms: every form still open is disposed after each test.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    ''' <summary>
    ''' What the forms' handlers threw during the test: kept here, not shown in a dialog.
    ''' </summary>
    Private ReadOnly thrown As New List(Of Exception)
    Private ReadOnly keep As Threading.ThreadExceptionEventHandler = Sub(s, e) thrown.Add(e.Exception)

    Protected Sub New()
        OnUiThread(Sub() AddHandler Application.ThreadException, keep)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUiThread(Sub()
                       RemoveHandler Application.ThreadException, keep
                       For Each f As Form In Application.OpenForms.Cast(Of Form).Concat(FormsCollection.Forms.Cast(Of Form)).ToList
                           f.Dispose()
                       Next
                   End Sub)
        Assert.Empty(thrown)
    End Sub
End Class

''' <summary>
''' A sample room: Demo Hall, 40 by 30 feet with a 10 foot ceiling, 8124 speakers on the
''' 3W tap.
''' </summary>
Module Designs
    Sub DemoHall(p As EVDAZAParams)
        p.txtProjectName.Text = "Demo Hall"
        p.txtLength.Text = "40"
        p.txtWidth.Text = "30"
        p.txtHeight.Text = "10"
        p.cmdSpkrMdl.SelectedItem = "8124 -- 3W tap"
    End Sub

    ''' <summary>
    ''' New Design from the main window's menu, filled by fill and closed with OK; returns the
    ''' report that opens.
    ''' </summary>
    Function NewDesign(main As EVDAZAMain, fill As Action(Of EVDAZAParams)) As PrintPreview
        Answer(Of EVDAZAParams)(Sub() main.MenuEVDAZANew.PerformClick(),
                                Sub(p)
                                    fill(p)
                                    p.btnOK.PerformClick()
                                End Sub)
        ' The report as the user sees it: its page drawn.
        Dim preview As PrintPreview = Application.OpenForms.OfType(Of PrintPreview).Last
        Dim drawn As Boolean = False
        AddHandler preview.PrintPreviewControl1.Document.EndPrint, Sub() drawn = True
        preview.PrintPreviewControl1.InvalidatePreview()
        Dim giveUp As Date = Now.AddSeconds(10)
        Do Until drawn OrElse Now > giveUp
            Application.DoEvents()
        Loop
        Return preview
    End Function

    Sub SquareMaxOverlap(p As EVDAZAParams)
        DemoHall(p)
        p.RdoSquare.Checked = True
        p.rdoSqMax14.Checked = True
    End Sub

    Sub HexMaxOverlap(p As EVDAZAParams)
        DemoHall(p)
        p.rdoHex.Checked = True
        p.rdoHexMax12.Checked = True
    End Sub
End Module
