' Works out how many subwoofers a ceiling-speaker design needs from a speaker quantity and five
' drop-down choices, and shows that count with a caption naming the matching subwoofer.
' BtnCalc_Click validates the inputs and turns the connection and bass choices into flags. It uses
' the model string to pick a table of per-speaker ratios, scales the chosen ratio by placement and
' room-acoustics factors, and then applies a minimum. The load handler sets each list to a
' placeholder entry that the calculation rejects, so the user has to pick a real item in every
' list before a result appears. Each input's change handler blanks the result box, so a total from
' earlier inputs is not left beside edited ones.
Partial Public Class frmSubUtility

    Dim sDecSep As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

    ''' <summary>
    ''' The instance is added to FormsCollection.Forms only after InitializeComponent has run, so
    ''' the form is registered with its controls already created.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FormsCollection.Forms.Add(Me)

    End Sub

    ''' <summary>
    ''' Computes the count in four stages: reject bad input, pick the per-speaker ratio multcount
    ''' from the model's table using the connection and bass flags, pick the placement and acoustics
    ''' multipliers, then multiply and apply a floor. Each failure path shows a message box and
    ''' exits before LblSubwoof or m_total is written. A failed click therefore leaves the caption
    ''' from the last successful run and whatever m_total currently holds.
    ''' </summary>
    Private Sub BtnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalc.Click
        ' Declared Double because the quantity is parsed as a floating value, so a fractional
        ' entry such as 7.5 passes validation and goes into the product unchanged.
        Dim nCSSpeakers As Double    'number of ceiling speakers
        Dim acoustics As String 'reverbrant, dead
        Dim bass As String 'ambient, general, superior
        Dim placement As String ' near walls, away from walls
        Dim Connection As String
        ' bHighImp, bTop and bBottom each compare Connection with a different literal, so at most
        ' one of them is true. bAmb, bGen and bSup do the same with bass. If no literal matches,
        ' the whole group is false.
        Dim bHighImp, bTop, bBottom, bAmb, bGen, bSup As Boolean
        Dim model As String
        'Default multiplication values, null results, etc.
        Dim multcount As Double = 0
        ' multcount starts at 0, so a connection or bass text that matches no literal leaves the
        ' ratio at zero and the floor decides the result. multplace and multacoustic start at 1,
        ' so a placement or acoustics text that matches nothing leaves the product unscaled.
        Dim multplace As Double = 1
        Dim multacoustic As Double = 1

        ' Every model branch sets this caption, and the unmatched-model case exits, so LblSubwoof
        ' never receives the empty default.
        Dim sMessage As String = ""

        ' TryParse uses the current culture with NumberStyles.Float, so the user must type the
        ' locale's decimal separator (for example "2,5" where a comma is the separator), and
        ' thousands separators are rejected. Zero and negative values fail the second test, so
        ' nCSSpeakers is positive from here on, which keeps the floor below meaningful.
        If Not (Double.TryParse(m_Number.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, nCSSpeakers)) OrElse nCSSpeakers <= 0 Then
            MsgBox("Number of Ceiling speakers must be numeric and greater than 0.", MsgBoxStyle.Information, "Data Entry Error")
            Exit Sub
        End If

        ' Each of the five lists must have a selection whose trimmed text is neither empty nor the
        ' placeholder that frmSubUtility_Load selects. OrElse short-circuits, so ToString is never
        ' called on a SelectedItem that is Nothing.
        If m_acoustics.SelectedItem Is Nothing OrElse m_acoustics.SelectedItem.ToString.Trim = "" OrElse m_acoustics.SelectedItem.ToString.Trim = "-----Select one-----" OrElse _
            m_Connection.SelectedItem Is Nothing OrElse m_Connection.SelectedItem.ToString.Trim = "" OrElse m_Connection.SelectedItem.ToString.Trim = "-----Select one-----" OrElse _
            m_model.SelectedItem Is Nothing OrElse m_model.SelectedItem.ToString.Trim = "" OrElse m_model.SelectedItem.ToString.Trim = "-----Select one-----" OrElse _
            m_bass.SelectedItem Is Nothing OrElse m_bass.SelectedItem.ToString.Trim = "" OrElse m_bass.SelectedItem.ToString.Trim = "-----Select one-----" OrElse _
            m_Placement.SelectedItem Is Nothing OrElse m_Placement.SelectedItem.ToString.Trim = "" OrElse m_Placement.SelectedItem.ToString.Trim = "-----Select one-----" Then
            MsgBox("Please check your selections.", MsgBoxStyle.Information, "Data Entry Error")
            Exit Sub
        End If

        ' Values are trimmed the same way as in the check above, so stray spaces around list texts
        ' do not break the case-insensitive comparisons that follow.
        model = m_model.SelectedItem.ToString.Trim
        Connection = m_Connection.SelectedItem.ToString.Trim
        bass = m_bass.SelectedItem.ToString.Trim
        ' bHighImp is true only for the "Low impedance" text. bTop and bBottom cover the two
        ' tapped texts. Any other connection text leaves all three false, and then no table entry
        ' can fire.
        bHighImp = String.Equals(Connection, "Low impedance", StringComparison.OrdinalIgnoreCase)
        bTop = String.Equals(Connection, "70/100V tapped high (top 2 taps)", StringComparison.OrdinalIgnoreCase)
        bBottom = String.Equals(Connection, "70/100V tapped low (bottom 2 taps)", StringComparison.OrdinalIgnoreCase)
        bAmb = String.Equals(bass, "Light ambient bass", StringComparison.OrdinalIgnoreCase)
        bGen = String.Equals(bass, "General bass", StringComparison.OrdinalIgnoreCase)
        bSup = (String.Equals(bass, "Superior bass capability", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(bass, "Superior bass Capability", StringComparison.OrdinalIgnoreCase))

        ' Each model branch sets the caption and then runs nine independent Ifs, one for each
        ' pairing of connection and bass. Because at most one connection flag and one bass flag
        ' can be true, at most one assignment fires, and the order of the Ifs does not change the
        ' result.
        If String.Equals(model, "Control 24C Micro or CT Micro", StringComparison.OrdinalIgnoreCase) Then 'This is with 19CS
            sMessage = "Number of Control 19CS (or 19CST at 60W tap) subwoofers required for this design:"
            ' In this table the first two connections share one row (0.1, 0.1666667, 0.3333333),
            ' and the tapped-low row is lower.
            If bHighImp AndAlso bAmb Then
                multcount = 0.1
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.1666667
            End If
            ' Superior bass doubles general bass here: 12 speakers give about 2.0 with general and
            ' about 4.0 with superior, before placement and acoustics.
            If bHighImp AndAlso bSup Then
                multcount = 0.3333333
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.1
            End If
            If bTop AndAlso bGen Then
                multcount = 0.1666667
            End If
            If bTop AndAlso bSup Then
                multcount = 0.3333333
            End If
            ' Worked example for the tapped-low row: 30 speakers with general bass give 30 × 0.125
            ' = 3.75 before the factors. After 0.85 and 0.9 that becomes 2.87, which is above the
            ' floor of max(1, 30/12) = 2.5, so 2.9 is shown.
            If bBottom AndAlso bAmb Then
                multcount = 0.0833333
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.125
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.1666667
            End If

        ElseIf String.Equals(model, "Control 24C or CT (non-Micro)", StringComparison.OrdinalIgnoreCase) Then 'This is with 19CS
            ' The first two connections give 0.125, 0.25 and 0.5, doubling from ambient to general
            ' to superior bass. Several later branches hold the same numbers as separate copies,
            ' so editing one table does not change the others.
            sMessage = "Number of Control 19CS (or 19CST at 60W tap) subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.125
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.5
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.5
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.25
            End If

        ElseIf String.Equals(model, "Control 26C or CT (non-Micro)", StringComparison.OrdinalIgnoreCase) Then 'This is with 19CS
            ' Worked example: 20 speakers on the first connection with superior bass give 20 × 1 =
            ' 20. The factors 0.85 and 0.9 bring this to 15.3, well above the floor of max(1,
            ' 20/12) ≈ 1.67.
            sMessage = "Number of Control 19CS (or 19CST at 60W tap) subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 42C", StringComparison.OrdinalIgnoreCase) Then 'This is with 40CS/T
            ' Unlike the tables above, superior bass does not raise the ratio on the first two
            ' connections: general and superior both give 0.25.
            sMessage = "Number of Control 40CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.125
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.25
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.25
            End If
            If bBottom AndAlso bAmb Then
                ' For this table, 0.08333335 and 0.1666665 stand where others use 0.0833333 and
                ' 0.1666667. Copying a row between tables copies these exact constants with it.
                multcount = 0.08333335
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.1666665
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.25
            End If

        ElseIf String.Equals(model, "Control 45C or CT", StringComparison.OrdinalIgnoreCase) Then 'This is with 40CS/T
            ' This table and the next three, plus several later ones, share the rows 0.25/0.5/1
            ' for the first two connections and 0.1666667/0.3333333/0.5 for tapped low.
            sMessage = "Number of Control 40CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                ' A ratio of 1 means one subwoofer per ceiling speaker before scaling: 8 speakers
                ' give 8, then near walls in a reverberant room give 8 × 0.7 × 0.8 = 4.48.
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 47C or CT", StringComparison.OrdinalIgnoreCase) Then 'This is with 40CS/T
            ' Same numbers as the previous branch. The caption is repeated per branch, so the
            ' shown label depends only on which string matched.
            sMessage = "Number of Control 40CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 47LP", StringComparison.OrdinalIgnoreCase) Then 'This is with 40CS/T
            ' Same rows again. A model list item whose text differs from this literal, ignoring
            ' case and outer spaces, falls through to the unknown-model message.
            sMessage = "Number of Control 40CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 47HC", StringComparison.OrdinalIgnoreCase) Then 'This is with 40CS/T
            ' Same rows again. The caption is the one used by the three branches above.
            sMessage = "Number of Control 40CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 414C/T Micro or Micro Plus", StringComparison.OrdinalIgnoreCase) Then 'This is with 19CS
            ' Same ratios as the first table, with the same caption.
            sMessage = "Number of Control 19CS (or 19CST at 60W tap) subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.1
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.1666667
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.3333333
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.1
            End If
            If bTop AndAlso bGen Then
                multcount = 0.1666667
            End If
            If bTop AndAlso bSup Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.0833333
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.125
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.1666667
            End If

        ElseIf String.Equals(model, "8124", StringComparison.OrdinalIgnoreCase) Then 'This is with 19CS
            ' Same ratios and caption as the second table.
            sMessage = "Number of Control 19CS (or 19CST at 60W tap) subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.125
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.5
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.5
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.25
            End If

        ElseIf String.Equals(model, "8128 or 8138", StringComparison.OrdinalIgnoreCase) Then 'This is with 19CS
            ' Matches the third table except tapped low, which uses 0.2 and 0.3333334 for ambient
            ' and general instead of 0.1666667 and 0.3333333.
            sMessage = "Number of Control 19CS (or 19CST at 60W tap) subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.2
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333334
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 226C/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 312CS
            ' In this table and the next four, each connection has its own row instead of the
            ' first two sharing one, and each row doubles from ambient to general to superior bass
            ' (here 0.16, 0.32, 0.64).
            sMessage = "Number of Control 312CS Subwoofer required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.16
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.32
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.64
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.0625
            End If
            If bTop AndAlso bGen Then
                multcount = 0.125
            End If
            If bTop AndAlso bSup Then
                multcount = 0.25
            End If
            ' Small ratios such as 0.035 usually leave the floor in control. 36 speakers give at
            ' most 36 × 0.035 = 1.26, which is below max(1, 36/12) = 3, so 3.0 is shown whatever
            ' the placement and acoustics.
            If bBottom AndAlso bAmb Then
                multcount = 0.035
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.07
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.14
            End If

        ElseIf String.Equals(model, "Control 227C or CT", StringComparison.OrdinalIgnoreCase) Then 'This is with 312CS
            ' Same rows as the previous branch. The two are separate copies.
            sMessage = "Number of Control 312CS Subwoofer required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.16
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.32
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.64
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.0625
            End If
            If bTop AndAlso bGen Then
                multcount = 0.125
            End If
            If bTop AndAlso bSup Then
                multcount = 0.25
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.035
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.07
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.14
            End If

        ElseIf String.Equals(model, "Control 321C or CT", StringComparison.OrdinalIgnoreCase) Then 'This is with 312CS
            ' A ratio above 1 (1.6 here on the first connection with superior bass) yields more
            ' subwoofers than ceiling speakers: 10 speakers give 16 before placement and
            ' acoustics.
            sMessage = "Number of Control 312CS Subwoofer required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.4
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.8
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1.6
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.1
            End If
            If bTop AndAlso bGen Then
                multcount = 0.2
            End If
            If bTop AndAlso bSup Then
                multcount = 0.4
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.056
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.112
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.224
            End If

        ElseIf String.Equals(model, "Control 322C or CT", StringComparison.OrdinalIgnoreCase) Then 'This is with 312CS
            ' These are the largest ratios in the method. 5 speakers on the first connection with
            ' superior bass give 5 × 3.2 = 16, and near walls in a reverberant room give 16 × 0.7
            ' × 0.8 = 8.96, shown as 9.0.
            sMessage = "Number of Control 312CS Subwoofer required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.8
            End If
            If bHighImp AndAlso bGen Then
                multcount = 1.6
            End If
            If bHighImp AndAlso bSup Then
                multcount = 3.2
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.325
            End If
            If bTop AndAlso bGen Then
                multcount = 0.65
            End If
            If bTop AndAlso bSup Then
                multcount = 1.3
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.182
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.364
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.728
            End If

        ElseIf String.Equals(model, "Control 328C or CT", StringComparison.OrdinalIgnoreCase) Then 'This is with 312CS
            ' The two blank lines below do not split the table. Its rows still double: 0.5/1/2,
            ' 0.125/0.25/0.5 and 0.07/0.14/0.28.
            sMessage = "Number of Control 312CS Subwoofer required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.5
            End If


            If bHighImp AndAlso bGen Then
                multcount = 1
            End If
            If bHighImp AndAlso bSup Then
                multcount = 2
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.5
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.07
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.14
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.28
            End If

        ElseIf String.Equals(model, "Control 424C/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 419CS/T
            ' The caption changes for this group, but the ratios match the second table exactly.
            sMessage = "Number of Control 419CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.125
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.5
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.5
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.25
            End If

        ElseIf String.Equals(model, "Control 424LP", StringComparison.OrdinalIgnoreCase) Then 'This is with 419CS/T
            ' Same as the previous branch, number for number.
            sMessage = "Number of Control 419CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.125
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.5
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.5
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.25
            End If

        ElseIf String.Equals(model, "Control 426C/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 419CS/T
            ' This branch and the next two repeat the 0.25/0.5/1 and 0.1666667/0.3333333/0.5 rows
            ' under the caption of this group.
            sMessage = "Number of Control 419CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 426LP", StringComparison.OrdinalIgnoreCase) Then 'This is with 419CS/T
            ' Same rows as the branch above.
            sMessage = "Number of Control 419CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 426C/T-LS", StringComparison.OrdinalIgnoreCase) Then 'This is with 419CS/T
            ' Same rows again. The model text contains a hyphen, so the list item must include it
            ' to match.
            sMessage = "Number of Control 419CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 445C/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 440CS/T
            ' This group reuses the shared rows with its own caption, except for the third branch,
            ' which follows the table where general and superior are equal.
            sMessage = "Number of Control 440CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 447C/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 440CS/T
            ' Same rows as the previous branch.
            sMessage = "Number of Control 440CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 442C/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 440CS/T
            ' Same numbers as the earlier branch where general and superior both give 0.25 on the
            ' first two connections, including the 0.08333335 and 0.1666665 constants.
            sMessage = "Number of Control 440CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.125
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.25
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.25
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.08333335
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.1666665
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.25
            End If

        ElseIf String.Equals(model, "Control 447LP", StringComparison.OrdinalIgnoreCase) Then 'This is with 440CS/T
            ' Shared 0.25/0.5/1 rows again.
            sMessage = "Number of Control 440CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 447HC", StringComparison.OrdinalIgnoreCase) Then 'This is with 440CS/T
            ' Shared rows again. This is the last branch with this caption.
            sMessage = "Number of Control 440CS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 62P", StringComparison.OrdinalIgnoreCase) Then
            ' Its numbers match the tables where general and superior share 0.25, and its caption
            ' matches the next four branches.
            sMessage = "Number of Control 60PS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.125
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bSup Then
                multcount = 0.25
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.125
            End If
            If bTop AndAlso bGen Then
                multcount = 0.25
            End If
            If bTop AndAlso bSup Then
                multcount = 0.25
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.08333335
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.1666665
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.25
            End If

        ElseIf String.Equals(model, "Control 64P/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 60PS/T
            ' This branch and the three after it return to the shared 0.25/0.5/1 and
            ' 0.1666667/0.3333333/0.5 rows.
            sMessage = "Number of Control 60PS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 65P/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 60PS/T
            ' Same rows as the previous branch.
            sMessage = "Number of Control 60PS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 67P/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 60PS/T
            ' Same rows again.
            sMessage = "Number of Control 60PS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        ElseIf String.Equals(model, "Control 67HC/T", StringComparison.OrdinalIgnoreCase) Then 'This is with 60PS/T
            ' Same rows again. This is the last table, so a model string not matched by now
            ' reaches the Else below.
            sMessage = "Number of Control 60PS/T subwoofers required for this design:"
            If bHighImp AndAlso bAmb Then
                multcount = 0.25
            End If
            If bHighImp AndAlso bGen Then
                multcount = 0.5
            End If
            If bHighImp AndAlso bSup Then
                multcount = 1
            End If
            If bTop AndAlso bAmb Then
                multcount = 0.25
            End If
            If bTop AndAlso bGen Then
                multcount = 0.5
            End If
            If bTop AndAlso bSup Then
                multcount = 1
            End If
            If bBottom AndAlso bAmb Then
                multcount = 0.1666667
            End If
            If bBottom AndAlso bGen Then
                multcount = 0.3333333
            End If
            If bBottom AndAlso bSup Then
                multcount = 0.5
            End If

        Else
            ' An unmatched model string exits before any output is written. A new list item
            ' therefore needs a branch with the same text (letter case aside) before it can
            ' produce a result.
            MsgBox("Unknown model selection.", MsgBoxStyle.Information, "Data Entry Error")
            Exit Sub
        End If

        ' Placement lowers the count for speakers near walls: 0.7 for mostly near, 0.85 for mixed,
        ' 1 for mostly away. A text that matches none of these keeps the default of 1.
        placement = m_Placement.SelectedItem.ToString.Trim 'placement
        If String.Equals(placement, "Mostly near (within 4 feet) of walls", StringComparison.OrdinalIgnoreCase) Then
            multplace = 0.7
        ElseIf String.Equals(placement, "Mostly away (more than 4 feet) from walls", StringComparison.OrdinalIgnoreCase) Then
            multplace = 1
        ElseIf String.Equals(placement, "Some near walls, some away from walls", StringComparison.OrdinalIgnoreCase) Then
            multplace = 0.85
        End If

        ' The acoustics factor is 0.8 for reverberant, 0.9 for in between and 1 for dead, and
        ' unmatched text keeps 1. Combined with placement, the two factors can cut the table value
        ' to 0.7 × 0.8 = 0.56 of itself.
        acoustics = m_acoustics.SelectedItem.ToString.Trim
        If String.Equals(acoustics, "Fairly reverberant", StringComparison.OrdinalIgnoreCase) Then
            multacoustic = 0.8
        ElseIf String.Equals(acoustics, "Fairly dead", StringComparison.OrdinalIgnoreCase) Then
            multacoustic = 1
        ElseIf String.Equals(acoustics, "Neither reverberant nor dead", StringComparison.OrdinalIgnoreCase) Then
            multacoustic = 0.9
        End If

        ' Worked example: 24 speakers, ratio 0.25, mixed placement and in-between acoustics give
        ' 24 × 0.25 = 6, then × 0.85 = 5.1, then × 0.9 = 4.59.
        Dim ntotal As Double = (nCSSpeakers * multcount * multplace * multacoustic)
        ' The floor grows with the speaker count once it passes 12: 6 speakers give max(1, 0.5) =
        ' 1, and 30 speakers give 2.5. The floor is applied after both factors, so they cannot
        ' push the result below it.
        Dim nMin As Double = Math.Max(1, nCSSpeakers / 12) 'bass extension requires 1 subwoofer per 12 MTPs, the minimum amount is one subwoofer
        ' Example: 10 speakers, ratio 0.1, near walls and reverberant give 10 × 0.1 × 0.7 × 0.8 =
        ' 0.56, which is below max(1, 0.83) = 1, so 1.0 is shown. A zero ratio from an unmatched
        ' connection or bass text also ends up at the floor here.
        If ntotal < nMin Then
            ntotal = nMin
        End If

        ' The caption is written only after all checks have passed, so it names the subwoofer for
        ' the model just computed.
        LblSubwoof.Text = sMessage
        ' The count is shown with one decimal and is not rounded up to a whole unit, so 4.59
        ' displays as 4.6 and a floor of 2.5 as 2.5. The current culture supplies the decimal
        ' separator.
        m_total.Text = ntotal.ToString("0.0")

    End Sub

    ''' <summary>
    ''' Only closes the form. Nothing in this class keeps the inputs or the last result.
    ''' </summary>
    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDone.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the inputs to a state the calculation rejects: a quantity of 0 fails the
    ''' greater-than-zero test, and each placeholder fails the selection check, so the user must
    ''' change all six inputs.
    ''' </summary>
    Private Sub frmSubUtility_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The integer 0 becomes the text "0" on assignment. Setting Text raises
        ' m_Number_TextChanged, which blanks m_total.
        Me.m_Number.Text = 0
        ' Selecting by value works only if the list holds an item equal to this string.
        ' BtnCalc_Click compares against the same text, so the two must change together.
        Me.m_acoustics.SelectedItem = "-----Select one-----"
        Me.m_Connection.SelectedItem = "-----Select one-----"
        Me.m_model.SelectedItem = "-----Select one-----"
        Me.m_bass.SelectedItem = "-----Select one-----"
        Me.m_Placement.SelectedItem = "-----Select one-----"
    End Sub

    ''' <summary>
    ''' Blanks m_total on every edit of the quantity. LblSubwoof keeps its caption until the next
    ''' successful calculation.
    ''' </summary>
    Private Sub m_Number_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_Number.TextChanged
        m_total.Text = ""
    End Sub

    ''' <summary>
    ''' A model change can switch to a different table and caption, so the old total is cleared.
    ''' </summary>
    Private Sub m_model_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_model.SelectedIndexChanged
        m_total.Text = ""
    End Sub

    ''' <summary>
    ''' A connection change selects a different row of the same table, so the old total is cleared.
    ''' </summary>
    Private Sub m_Connection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_Connection.SelectedIndexChanged
        m_total.Text = ""
    End Sub

    ''' <summary>
    ''' A bass change selects a different column of the row, so the old total is cleared.
    ''' </summary>
    Private Sub m_bass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_bass.SelectedIndexChanged
        m_total.Text = ""
    End Sub

    ''' <summary>
    ''' A placement change alters the 0.7 to 1 factor, so the old total is cleared.
    ''' </summary>
    Private Sub m_Placement_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_Placement.SelectedIndexChanged
        m_total.Text = ""
    End Sub

    ''' <summary>
    ''' An acoustics change alters the 0.8 to 1 factor, so the old total is cleared.
    ''' </summary>
    Private Sub m_acoustics_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_acoustics.SelectedIndexChanged
        m_total.Text = ""
    End Sub
End Class
