''' <summary>
''' The main window: start, preferences, the welcome splash, about, exit, housekeeping and key parsing.
''' </summary>
Public Class ProgramTests
    Inherits FormTest

    ''' <summary>
    ''' Stored reads the three preferences from the registry, and Held reads the copies kept in
    ''' Globals. Comparing both shows that a change reached both places.
    ''' </summary>
    Private Shared Function Stored() As String()
        Return {Globals.GetRegistryEntry("UNITS"), Globals.GetRegistryEntry("LH"), Globals.GetRegistryEntry("Welcome")}
    End Function

    Private Shared Function Held() As String()
        Return {Globals.Units, Globals.LH, Globals.ShowWelcome}
    End Function

    ''' <summary>
    ''' Runs alone, on a registry of its own that is still empty (see tests/run): Mono's registry
    ''' cannot delete a key that the same process has open.
    ''' </summary>
    <Fact, Trait("Registry", "Empty")>
    Sub Start_OnAnEmptyRegistry_MakesTheKey_ForcesPreferences_AndReadsThemBack()
        OnUiThread(
            Sub()
                ' False means no key has been made yet; the steps below depend on starting from
                ' nothing.
                Assert.False(Globals.CheckRegExists(), "the registry is not empty")
                Dim main As New EVDAZAMain
                ' With no key, showing the main window opens Preferences, answered here with
                ' metric units and the welcome turned off.
                Answer(Of frmPreferences)(Sub() main.Show(),
                                          Sub(p)
                                              p.RdoMetric.Checked = True
                                              p.chkWelcome.Checked = False
                                              p.BtnOK.PerformClick()
                                          End Sub)
                Assert.True(main.Visible)
                Assert.True(Globals.CheckRegExists())
                ' 1.22 is stored even though no height was typed; it is the same figure that 4
                ' feet converts to in the Preferences test.
                Assert.Equal({"metric", "1.22", "0"}, Stored())
                Assert.Equal({"metric", "1.22", "0"}, Held())
                Assert.Equal("Distributed System Design", main.MenuEVDAZA.Text)
            End Sub)
    End Sub

    <Fact>
    Sub Start_Rules_TheKeyIsMadeWithEmptyValues_AndALHWithTheWrongSeparatorForcesPreferences()
        OnUiThread(
            Sub()
                Dim err As String = Nothing
                ' CreateRegistryHive reports success and puts any error text in err. The new key
                ' holds empty units and height, with Welcome set to 1.
                Assert.True(Globals.CreateRegistryHive(err), err)
                Assert.Equal({"", "", "1"}, Stored())

                ' Under the invariant culture the decimal separator is a point, so the stored 1,22
                ' uses the wrong one.
                Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
                Globals.WriteRegistryEntry("UNITS", "english", err)
                Globals.WriteRegistryEntry("LH", "1,22", err)
                Globals.WriteRegistryEntry("Welcome", "0", err)
                Dim main As New EVDAZAMain
                ' Messages wraps Answer, so the separator warning is collected and closed while
                ' Answer types 4 into Preferences.
                Dim shown As List(Of String) = Messages(Sub() Answer(Of frmPreferences)(Sub() main.Show(),
                                                                                       Sub(p)
                                                                                           p.txtLH.Text = "4"
                                                                                           p.BtnOK.PerformClick()
                                                                                       End Sub))
                Assert.StartsWith("Decimal separator appears to be set incorrectly", Assert.Single(shown))
                ' Only the height was replaced. The units and Welcome keep their stored values.
                Assert.Equal({"english", "4", "0"}, Held())
            End Sub)
    End Sub

    <Fact>
    Sub Preferences_ConvertTheListenerHeight_AndOKWritesRegistryAndGlobals()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                Dim seen As New List(Of String)
                Answer(Of frmPreferences)(Sub() main.MenuEVDAZAPreferences.PerformClick(),
                                          Sub(p)
                                              seen.Add(p.txtLH.Text)
                                              p.RdoMetric.Checked = True
                                              seen.Add(p.txtLH.Text & " " & p.lblByUnits.Text)
                                              p.RdoEnglish.Checked = True
                                              seen.Add(p.txtLH.Text & " " & p.lblByUnits.Text)
                                              p.RdoMetric.Checked = True
                                              p.chkWelcome.Checked = True
                                              p.BtnOK.PerformClick()
                                          End Sub)
                ' Switching to metric turns 4 feet into 1.22 meters, switching back gives 4 feet
                ' again, and the unit label follows each change.
                Assert.Equal({"4", "1.22 Meters", "4 Feet"}, seen)
                ' OK writes metric, 1.22 and Welcome 1 (from the checked box) to both the registry
                ' and Globals.
                Assert.Equal({"metric", "1.22", "1"}, Stored())
                Assert.Equal({"metric", "1.22", "1"}, Held())
            End Sub)
    End Sub

    <Fact>
    Sub WelcomeSplash_ShowsAtStart_AndItsBoxDecidesWelcome()
        OnUiThread(
            Sub()
                Dim err As String = Nothing
                ' StartMain makes the key with Welcome 0, and that window is disposed at once.
                ' Writing 1 afterwards makes the next main window show the splash.
                StartMain("english", "4").Dispose()
                Globals.WriteRegistryEntry("Welcome", "1", err)
                Dim location As String = Nothing
                Answer(Of AppSplash)(Sub() Call New EVDAZAMain().Show(),
                                     Sub(f)
                                         location = f.lblLocation.Text
                                         ' Checking the splash's box stores Welcome 0, and
                                         ' unchecking it in the second run stores 1, so the box
                                         ' runs opposite to the stored flag.
                                         f.ChkWelcome.Checked = True
                                         f.BtnNext.PerformClick()
                                     End Sub)
                ' The splash shows the folder the program started from.
                Assert.Equal(Application.StartupPath, location)
                Assert.Equal({"0", "0"}, {Globals.GetRegistryEntry("Welcome"), Globals.ShowWelcome})

                ' The splash shown on its own, without the main window, records the choice in the
                ' same way.
                Answer(Of AppSplash)(Sub() Call New AppSplash().ShowDialog(),
                                     Sub(f)
                                         f.ChkWelcome.Checked = False
                                         f.BtnNext.PerformClick()
                                     End Sub)
                Assert.Equal({"1", "1"}, {Globals.GetRegistryEntry("Welcome"), Globals.ShowWelcome})
            End Sub)
    End Sub

    <Fact>
    Sub About_OpensFromHelpMenu_AndClosesWithOK()
        OnUiThread(
            Sub()
                Dim main As New EVDAZAMain
                Dim title As String = Nothing
                Answer(Of FrmAbout)(Sub() main.MenuHelpEVDAZA.PerformClick(),
                                    Sub(f)
                                        title = f.Text
                                        f.BtnOK.PerformClick()
                                    End Sub)
                Assert.Equal("About Distributed System Design", title)
                ' FrmAbout adds itself to FormsCollection.Forms when built, so finding none left
                ' there shows that closing it also removed it.
                Assert.DoesNotContain(FormsCollection.Forms.Cast(Of Form), Function(f) TypeOf f Is FrmAbout)
            End Sub)
    End Sub

    <Fact>
    Sub Exit_ClosesTheMainWindow_AndCloseClosesTheReportForm()
        OnUiThread(
            Sub()
                Dim main As EVDAZAMain = StartMain("english", "4")
                NewDesign(main, AddressOf SquareMaxOverlap)
                Dim report As FrmPrintPreview = Application.OpenForms.OfType(Of FrmPrintPreview).Single
                ' Close on the report form sets its result to OK and disposes it.
                report.MnuClose.PerformClick()
                Assert.Equal(DialogResult.OK, report.DialogResult)
                Assert.True(report.IsDisposed)
                main.MenuFileExit.PerformClick()
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Sub Housekeeping_ClosesOnlyReleasedFormsWithOpacityZero()
        OnUiThread(
            Sub()
                Dim main As New EVDAZAMain
                ' Three forms carry one or both marks. Only the form with Opacity 0 and Tag
                ' release should be closed by the main window's timer.
                Dim released As New Form With {.Opacity = 0, .Tag = "release"}
                Dim hidden As New Form With {.Opacity = 0}
                Dim tagged As New Form With {.Tag = "release"}
                For Each f As Form In {released, hidden, tagged}
                    FormsCollection.Forms.Add(f)
                Next
                ' A 10 ms interval lets the timer fire many times during the wait. The loop pumps
                ' messages because the timer only fires from the message loop.
                main.tmrGarbageCollection.Interval = 10
                Dim giveUp As Date = Now.AddSeconds(5)
                ' Giving up after five seconds means a form that never closes fails the assert
                ' instead of hanging the test.
                Do Until released.IsDisposed OrElse Now > giveUp
                    Application.DoEvents()
                Loop
                ' The other two forms are still alive after the released one went, so neither mark
                ' alone is enough.
                Assert.Equal({True, False, False}, {released.IsDisposed, hidden.IsDisposed, tagged.IsDisposed})
            End Sub)
    End Sub

    <Fact>
    Sub ParseKey_SplitsOnTheSeparatorIntoTheGivenArray()
        ' keys(3) has four slots, one per part, including the empty part between B and C.
        Dim keys(3) As String
        Globals.ParseKey(String.Join(Globals.KeySeperator, "A", "B", "", "C"), keys)
        Assert.Equal({"A", "B", "", "C"}, keys)
        ' A string with no separator fills a one-slot array whole.
        Dim whole(0) As String
        Globals.ParseKey("AB", whole)
        Assert.Equal({"AB"}, whole)
    End Sub
End Class
