''' <summary>
''' Tests the subwoofer utility frmSubUtility. Choose sets the ceiling speaker count and the five
''' list selections, and BtnCalc writes the subwoofer total to m_total with one decimal. The tests
''' check a computed total, the messages for bad input that leave the total empty, and the lower
''' limit applied to small results.
''' </summary>
Public Class SubUtilityTests
    Inherits FormTest

    Private Shared Sub Choose(f As frmSubUtility, count As String, model As String, connection As String, bass As String, placement As String, acoustics As String)
        f.m_Number.Text = count
        f.m_model.SelectedItem = model
        f.m_Connection.SelectedItem = connection
        f.m_bass.SelectedItem = bass
        f.m_Placement.SelectedItem = placement
        f.m_acoustics.SelectedItem = acoustics
    End Sub

    <Fact>
    Sub SubwooferUtility_CountsTheSubwoofers()
        OnUiThread(
            Sub()
                Dim main As New EVDAZAMain
                Dim total As String = Nothing
                Answer(Of frmSubUtility)(Sub() main.MenuEVDAZASubWoofer.PerformClick(),
                                         Sub(f)
                                             Choose(f, "20", "Control 24C or CT (non-Micro)", "Low impedance", "General bass", "Some near walls, some away from walls", "Neither reverberant nor dead")
                                             f.BtnCalc.PerformClick()
                                             total = f.m_total.Text
                                             f.BtnDone.PerformClick()
                                         End Sub)
                ' Twenty low-impedance speakers under these conditions give 3.8 subwoofers.
                Assert.Equal("3.8", total)
            End Sub)
    End Sub

    <Fact>
    Sub SubwooferUtility_RejectsABadCountOrAnUnselectedItem_AndKeepsItsFloor()
        OnUiThread(
            Sub()
                Dim f As New frmSubUtility
                f.Show()
                Dim near As String = "Mostly near (within 4 feet) of walls"
                ' Empty, non-numeric, zero and negative counts all get the same message and leave
                ' the total blank.
                For Each bad In {"", "abc", "0", "-3"}
                    Choose(f, bad, "Control 226C/T", "70/100V tapped low (bottom 2 taps)", "Light ambient bass", near, "Fairly reverberant")
                    Assert.Equal({"Number of Ceiling speakers must be numeric and greater than 0."}, Messages(Sub() f.BtnCalc.PerformClick()))
                    Assert.Equal("", f.m_total.Text)
                Next
                ' A list left at its select-one entry is refused with a message of its own.
                Choose(f, "30", "Control 226C/T", "70/100V tapped low (bottom 2 taps)", "Light ambient bass", near, "-----Select one-----")
                Assert.Equal({"Please check your selections."}, Messages(Sub() f.BtnCalc.PerformClick()))
                Assert.Equal("", f.m_total.Text)

                ' 30 * 0.035 * 0.7 * 0.8 is 0.588, under the floor of one subwoofer per 12 speakers.
                f.m_acoustics.SelectedItem = "Fairly reverberant"
                f.BtnCalc.PerformClick()
                ' 30 / 12 gives 2.5, which replaces the computed 0.588.
                Assert.Equal("2.5", f.m_total.Text)
                f.m_Number.Text = "6"
                f.BtnCalc.PerformClick()
                ' Six speakers give 0.5 by the one-per-12 floor, yet 1.0 shows, so at least one
                ' subwoofer is always given.
                Assert.Equal("1.0", f.m_total.Text)
            End Sub)
    End Sub
End Class
