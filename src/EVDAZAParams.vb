''' <summary>
''' Collects a room's size, a speaker choice and a square or hexagonal layout with one of five
''' spacing options, then works out speaker spacing and count and hands them out through read-only
''' properties. The two layout CheckedChanged handlers keep the layouts exclusive and enable only
''' the matching spacing buttons. Load restores earlier entries from the Last* values. btnOK_Click
''' reads the controls and runs an ordered validation chain. It then maps the chosen item text to an
''' angle, power and sensitivity, applies the layout formulas, and checks that a hexagonal room is
''' wide enough. Only if fValid survives does it store the Last* values and close with OK.
''' </summary>
Public Class EVDAZAParams

    ''' <summary>
    ''' -1 means not chosen; btnOK_Click sets 0 for square or 1 for hexagonal.
    ''' </summary>
    Private mLayout As Integer = -1
    ''' <summary>
    ''' This is the spacing index 0 to 4 for the chosen layout. The index of the other layout stays
    ''' -1.
    ''' </summary>
    Private mSquare As Integer = -1
    ''' <summary>
    ''' Holds the index of the checked hexagonal spacing button, 0 to 4, in the order rdoHexMax12,
    ''' rdoHexMax26, rdoHexEdge, rdoHexEdge10, rdoHexEdge17. Load restores the buttons from a saved
    ''' copy in that same order.
    ''' </summary>
    Private mHex As Integer = -1
    ''' <summary>
    ''' The three room dimensions are copied from the text boxes only on a pass that reaches the
    ''' calculation. No unit conversion is applied, so s, a and b come out in whatever units the
    ''' user typed. Until such a pass they keep the Double default 0.
    ''' </summary>
    Private mlength As Double
    Private mwidth As Double
    Private mheight As Double
    ''' <summary>
    ''' Captured from the combo on every click as the exact item text. The speaker lookup compares
    ''' it with literal strings, so Nothing, the separator line or an item without a branch all end
    ''' in a validation message.
    ''' </summary>
    Private mspeaker As String
    ''' <summary>
    ''' These three are set together by the speaker lookup. Within this class only mAlpha enters the
    ''' spacing formulas; mPower and msensitivity are only passed out through Power and sensitivity.
    ''' Picking a different tap of the same family therefore leaves s and N unchanged.
    ''' </summary>
    Private mAlpha As Double
    Private mPower As Double
    Private msensitivity As Double
    ''' <summary>
    ''' ms, mN, ma, mb and madd_spl are computed in btnOK_Click from room size, listener height and
    ''' mAlpha.
    ''' </summary>
    Private ms As Double
    ''' <summary>
    ''' mN is the fractional count from the area formula. ma and mb are both derived from s: mb is 0
    ''' on the square branch and s / 2 on the hexagonal branch.
    ''' </summary>
    Private mN As Double
    Private ma As Double
    Private mb As Double
    ''' <summary>
    ''' Holds a fixed figure chosen by layout and spacing case alone, not by room or speaker. It is
    ''' built from culture text and stored as a Double.
    ''' </summary>
    Private madd_spl As Double
    ''' <summary>
    ''' These three strings describe the chosen case: the layout name, the spacing name and the
    ''' variation figure. sSpacingSelection always uses a point, as in "1.4 x Edge-to-Edge", while
    ''' sVariation uses the culture's separator.
    ''' </summary>
    Private sLayout_type As String
    Private sSpacingSelection As String
    Private sVariation As String
    ''' <summary>
    ''' This is read from LH once, when the form is created, so later changes to LH do not reach
    ''' this instance. Because it is an Object, arithmetic with it is late-bound.
    ''' </summary>
    Private mlisn_hgt As Object = LH
    ''' <summary>
    ''' Decimal separator of the current culture. Numbers below are built as text, such as "93"
    ''' &amp; sDecSep &amp; "5", and then converted to Double with current-culture rules. They
    ''' therefore come out as 93.5 whether the machine uses a point or a comma. The plain Double
    ''' literals elsewhere do not depend on culture, so both forms give the same value.
    ''' </summary>
    Private sDecSep As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
    ''' <summary>
    ''' The form is registered in FormsCollection.Forms here, and Dispose removes it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormsCollection.Forms.Add(Me)
    End Sub
    Public ReadOnly Property ProjectName() As String
        Get
            ' Reads the text box on each call rather than a value captured at OK, so it reflects
            ' whatever the box holds when the caller asks.
            Return txtProjectName.Text
        End Get
    End Property
    Public ReadOnly Property ProjectDate() As String
        Get
            ' Also read live. Load fills the box with the short date only when it is blank, so an
            ' entered date is kept as typed and is never parsed or validated.
            Return txtDate.Text
        End Get
    End Property
    ''' <summary>
    ''' mLayout, mSquare, mHex and mspeaker are updated on every OK click, valid or not. The
    ''' dimensions and computed values change only when validation reaches the calculation.
    ''' </summary>
    Public ReadOnly Property newLayout() As Integer
        Get
            ' After the dialog closes with OK this is 0 or 1, because the first validation check
            ' keeps the dialog open while it is -1.
            Return mLayout
        End Get
    End Property
    Public ReadOnly Property Square() As Integer
        Get
            ' After a valid square OK this is 0 to 4, and after a valid hexagonal OK it is -1, so
            ' a caller can tell the layouts apart by which of Square and Hex is not -1.
            Return mSquare
        End Get
    End Property
    Public ReadOnly Property Hex() As Integer
        Get
            ' Mirrors Square: 0 to 4 after a valid hexagonal OK, -1 after a valid square OK.
            Return mHex
        End Get
    End Property
    Public ReadOnly Property length() As Double
        Get
            ' Validation rejects a length shorter than the width, so after a valid OK length /
            ' width is at least 1.
            Return mlength
        End Get
    End Property
    Public ReadOnly Property Newwidth() As Double
        Get
            ' For a hexagonal result the width is more than 1.6 times a, which the last check in
            ' btnOK_Click enforces.
            Return mwidth
        End Get
    End Property
    Public ReadOnly Property Newheight() As Double
        Get
            ' After a valid OK the height is strictly above lisn_hgt. Every mAlpha in the lookup
            ' lies between 0 and 180, so its half-angle tangent is positive and so is every
            ' spacing.
            Return mheight
        End Get
    End Property
    Public ReadOnly Property speaker() As String
        Get
            ' Returns the item text including its tap suffix, which is the only thing that tells
            ' apart entries sharing the same mAlpha.
            Return mspeaker
        End Get
    End Property
    Public ReadOnly Property Alpha() As Double
        Get
            ' Ranges from 68 to 122 across the lookup. Half-angles therefore run from 34° to 61°
            ' and their tangents from about 0.67 to 1.80, nearly a factor of 2.7 in spacing
            ' between the narrowest and widest entries.
            Return mAlpha
        End Get
    End Property
    Public ReadOnly Property Power() As Double
        Get
            ' Comes straight from the lookup and is not used by any calculation in this class.
            ' Values such as 12.5 may be built from culture text, but they arrive as an ordinary
            ' Double.
            Return mPower
        End Get
    End Property
    Public ReadOnly Property sensitivity() As Double
        Get
            ' Likewise only stored and returned. Within each family of items it stays the same
            ' across all taps.
            Return msensitivity
        End Get
    End Property
    Public ReadOnly Property s() As Double
        Get
            ' The spacing in the room's units. With the 3 ceiling, 1.2 listener and mAlpha 90
            ' example it is 1.8 for square case 0 and 7.2 for case 4.
            Return ms
        End Get
    End Property
    Public ReadOnly Property N() As Double
        Get
            ' Fractional and never rounded here. For the same s a hexagonal result is about 15.5%
            ' higher than a square one.
            Return mN
        End Get
    End Property
    Public ReadOnly Property a() As Double
        Get
            ' Always smaller than s on both branches: s / √2 ≈ 0.707 s for square, s · √3 / 2 ≈
            ' 0.866 s for hexagonal.
            Return ma
        End Get
    End Property
    Public ReadOnly Property b() As Double
        Get
            ' Zero for every square case and s / 2 for every hexagonal case, so a nonzero b marks
            ' a hexagonal result.
            Return mb
        End Get
    End Property
    Public ReadOnly Property add_spl() As Double
        Get
            ' Depends only on the layout and spacing case. Square values for cases 0 to 4 are
            ' 5.17, 2.02, 0.66, 0.35 and 0.19; hexagonal values are 5.38, 1.36, 0.95, 0.5 and
            ' 0.28.
            Return madd_spl
        End Get
    End Property
    Public ReadOnly Property Layout_type() As String
        Get
            ' Returns "Square" or "Hexagonal", or Nothing before the first pass that reaches the
            ' calculation.
            Return sLayout_type
        End Get
    End Property
    Public ReadOnly Property SpacingSelection() As String
        Get
            ' The spacing name, with a fixed point in "1.4 x" regardless of culture.
            Return sSpacingSelection
        End Get
    End Property
    ''' <summary>
    ''' This is returned as text in the current culture's number format, unlike add_spl, which is a
    ''' Double.
    ''' </summary>
    Public ReadOnly Property Variation() As String
        Get
            ' Square cases 0 to 4 give 1.4, 2.0, 4.35, 6.83 and 10.44, and hexagonal cases give
            ' 1.2, 2.6, 5.4, 10.2 and 17.3, each with the local separator.
            Return sVariation
        End Get
    End Property
    Public ReadOnly Property lisn_hgt As Object
        Get
            ' Returns the height captured when the form was created. btnOK_Click compares the
            ' ceiling with it and subtracts it in every spacing formula through this property, not
            ' through the field.
            Return mlisn_hgt
        End Get
    End Property
    ''' <summary>
    ''' The two layout buttons sit in different group boxes, so WinForms does not make them
    ''' exclusive; each handler unchecks the other. Only the chosen layout's spacing buttons are
    ''' enabled. The other set is disabled but keeps its checked state, which btnOK_Click ignores
    ''' because it reads only the set matching mLayout.
    ''' </summary>
    Private Sub RdoSquare_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoSquare.CheckedChanged
        ' Runs both when the user clicks the button and when code sets Checked, including Load's
        ' restore and the uncheck done by the hexagonal handler.
        If RdoSquare.Checked Then
            ' Unchecking the other button raises its CheckedChanged, whose Else branch disables
            ' the hexagonal set. The Checked setter raises no event when the value is unchanged,
            ' so the two handlers stop after one round.
            rdoHex.Checked = False
            rdoSqEdge.Enabled = True
            rdoSqEdge14.Enabled = True
            rdoSqEdge2.Enabled = True
            rdoSqMax14.Enabled = True
            rdoSqMax20.Enabled = True
        Else
            ' Reached when the hexagonal handler unchecks this button. A square spacing button
            ' left checked stays checked but disabled.
            rdoSqEdge.Enabled = False
            rdoSqEdge14.Enabled = False
            rdoSqEdge2.Enabled = False
            rdoSqMax14.Enabled = False
            rdoSqMax20.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' This mirrors RdoSquare_CheckedChanged for the hexagonal set.
    ''' </summary>
    Private Sub rdoHex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoHex.CheckedChanged
        ' The same event rules apply here: user clicks, Load's restore and the square handler's
        ' uncheck all arrive through this handler.
        If rdoHex.Checked Then
            ' This raises RdoSquare's CheckedChanged, which disables the square set through its
            ' Else branch before the hexagonal set is enabled below.
            RdoSquare.Checked = False
            rdoHexEdge.Enabled = True
            rdoHexEdge10.Enabled = True
            rdoHexEdge17.Enabled = True
            rdoHexMax26.Enabled = True
            rdoHexMax12.Enabled = True
        Else
            ' Reached when the square handler unchecks this button.
            rdoHexEdge.Enabled = False
            rdoHexEdge10.Enabled = False
            rdoHexEdge17.Enabled = False
            rdoHexMax26.Enabled = False
            rdoHexMax12.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Load prefills only empty fields, from the Last* values saved by a valid OK, falling back to
    ''' 0 for the dimensions.
    ''' </summary>
    Private Sub EVDAZAParams_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These labels only display the stored units and height. Validation and the formulas use
        ' lisn_hgt instead.
        lblUnits.Text = GetRegistryEntry("UNITS")
        lblHeight.Text = GetRegistryEntry("LH")
        ' Whitespace-only text counts as empty, so a name of a few spaces is cleared to "".
        If Len(Trim$(txtProjectName.Text)) = 0 Then
            txtProjectName.Text = ""
        End If
        ' Only a blank or whitespace box is filled. Any other text, a valid date or not, is left
        ' as it is.
        If Len(Trim$(txtDate.Text)) = 0 Then
            ' This is today's date in the current culture's short date format.
            txtDate.Text = FormatDateTime(Now, DateFormat.ShortDate)
        End If
        If Len(Trim$(txtHeight.Text)) = 0 Then
            ' LastHeight holds the raw box text stored by the last valid OK, so it passed
            ' validation then. It is still checked again on the next OK, because lisn_hgt may
            ' differ.
            If Len(Trim$(LastHeight)) > 0 Then
                txtHeight.Text = LastHeight
            Else
                ' The integer 0 becomes the text "0", which OK rejects until the user enters a
                ' real value.
                txtHeight.Text = 0
            End If
        End If
        ' Same rule as the height: the saved text first, otherwise 0.
        If Len(Trim$(txtLength.Text)) = 0 Then
            If Len(Trim$(LastLength)) > 0 Then
                txtLength.Text = LastLength
            Else
                txtLength.Text = 0
            End If
        End If
        ' Same rule again for the width. The next OK rejects a length shorter than this width, so
        ' restored values keep that order only if both came from the same valid OK.
        If Len(Trim$(txtWidth.Text)) = 0 Then
            If Len(Trim$(LastWidth)) > 0 Then
                txtWidth.Text = LastWidth
            Else
                txtWidth.Text = 0
            End If
        End If
        ' With no selection SelectedItem is Nothing, which Trim$ turns into an empty string, so
        ' the restore below runs.
        If Len(Trim$(cmdSpkrMdl.SelectedItem)) = 0 Then
            If Len(Trim$(LastSpeaker)) > 0 Then
                ' The saved text selects an item only if it still matches that item exactly.
                cmdSpkrMdl.SelectedItem = LastSpeaker
            End If
        End If
        ' Checking a layout button fires its CheckedChanged handler, which enables that layout's
        ' spacing buttons before one of them is checked.
        If Not RdoSquare.Checked And Not rdoHex.Checked Then
            ' An empty LastLayout, as before any valid OK, leaves both layout buttons and every
            ' spacing button unchecked.
            If Len(Trim$(LastLayout)) > 0 Then
                ' A valid OK in this form only stores 0 or 1, because it rejects -1. Any other
                ' value checks nothing, and the next OK then shows the layout message.
                If LastLayout = 0 Then
                    RdoSquare.Checked = True
                    ' Indices 0 to 4 follow the same order as mSquare in btnOK_Click.
                    If LastSquare = "0" Then rdoSqMax14.Checked = True
                    If LastSquare = "1" Then rdoSqMax20.Checked = True
                    If LastSquare = "2" Then rdoSqEdge.Checked = True
                    If LastSquare = "3" Then rdoSqEdge14.Checked = True
                    If LastSquare = "4" Then rdoSqEdge2.Checked = True
                End If

                ' This is a separate If, not an ElseIf, but LastLayout can match only one of the
                ' two blocks. A LastHex outside "0" to "4" leaves the layout checked with no
                ' spacing button.
                If LastLayout = 1 Then
                    rdoHex.Checked = True
                    ' Indices 0 to 4 follow the same order as mHex in btnOK_Click.
                    If LastHex = "0" Then rdoHexMax12.Checked = True
                    If LastHex = "1" Then rdoHexMax26.Checked = True
                    If LastHex = "2" Then rdoHexEdge.Checked = True
                    If LastHex = "3" Then rdoHexEdge10.Checked = True
                    If LastHex = "4" Then rdoHexEdge17.Checked = True
                End If
            End If
        End If
     End Sub

    ''' <summary>
    ''' The handler validates the input, looks up the speaker data and computes spacing and count.
    ''' It lets the dialog close only when every check passes.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' fValid starts True and only ever goes False. Each failed check clears it, and only a
        ' True value at the end closes the dialog.
        Dim fValid As Boolean = True
        Dim sWidth, sLength, sHeight As String

        ' If neither layout button is checked, mLayout keeps its value from the last click, or -1
        ' if there was none.
        If RdoSquare.Checked Then mLayout = 0
        If rdoHex.Checked Then mLayout = 1
        sWidth = txtWidth.Text
        sLength = txtLength.Text
        sHeight = txtHeight.Text
        ' SelectedItem is an Object and is converted to String here. With no selection mspeaker
        ' becomes Nothing.
        mspeaker = cmdSpkrMdl.SelectedItem
        ' Both indices are reset on each click, so a spacing index from an earlier attempt cannot
        ' survive a layout change.
        mSquare = -1
        mHex = -1
        ' Each If overwrites mSquare, so the result is the index of the last checked button in
        ' this order, or -1 if none is checked.
        If mLayout = 0 Then
            If rdoSqMax14.Checked Then mSquare = 0
            If rdoSqMax20.Checked Then mSquare = 1
            If rdoSqEdge.Checked Then mSquare = 2
            If rdoSqEdge14.Checked Then mSquare = 3
            If rdoSqEdge2.Checked Then mSquare = 4
        End If
        ' With mLayout 1, mSquare stays -1 from the reset above, which is how Square and Hex tell
        ' the layouts apart after OK.
        If mLayout = 1 Then
            If rdoHexMax12.Checked Then mHex = 0
            If rdoHexMax26.Checked Then mHex = 1
            If rdoHexEdge.Checked Then mHex = 2
            If rdoHexEdge10.Checked Then mHex = 3
            If rdoHexEdge17.Checked Then mHex = 4
        End If
        ' The layout check comes first, and IsNumeric runs before any CDbl call. The later
        ' branches can then call CDbl without it throwing on non-numeric text.
        If mLayout = -1 Or (mLayout = 0 And mSquare = -1) Or (mLayout = 1 And mHex = -1) Then
            ' OkCancel shows two buttons, but the result is not read, so both buttons just return
            ' the user to the form.
            MsgBox("Please check your layout and spacing selections.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        ElseIf Not IsNumeric(sWidth) Or Not IsNumeric(sLength) Or Not IsNumeric(sHeight) Then
            MsgBox("Length, width and height must be numeric.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        ElseIf IsNumeric(sWidth) And CDbl(sWidth) < 0 Or
        IsNumeric(sLength) And CDbl(sLength) < 0 Or
        IsNumeric(sHeight) And CDbl(sHeight) < 0 Then
            ' VB's And binds tighter than Or, so each IsNumeric test pairs with its own CDbl test
            ' in the condition above.
            MsgBox("Length, width and height must be numeric and greater than 0.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        ElseIf CDbl(sHeight) <= CDbl(lisn_hgt) Then
            ' Every spacing formula multiplies by mheight - lisn_hgt. An equal or lower ceiling
            ' would give zero or negative spacing, and zero spacing makes the count area / 0,
            ' which is infinite.
            MsgBox("Please check room dimensions." & Chr(13) & Chr(10) &
                   "Ceiling height must be greater than listener height.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        ElseIf CDbl(sLength) < CDbl(sWidth) Then
            ' A length equal to the width passes; only a shorter length is rejected.
            MsgBox("Please check room dimensions." & Chr(13) & Chr(10) &
                   "Length must be greater than width.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        ElseIf CDbl(sHeight) < 0 Or CDbl(sLength) < 0 Or CDbl(sWidth) < 0 Then
            MsgBox("Please check room dimensions." & Chr(13) & Chr(10) &
           "Negative numbers are not allowed.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        ElseIf CDbl(sHeight) = 0 Or CDbl(sLength) = 0 Or CDbl(sWidth) = 0 Then
            ' Zero passes the earlier < 0 tests and is caught here. A zero length or width would
            ' otherwise give zero speakers.
            MsgBox("Please check room dimensions." & Chr(13) & Chr(10) &
           "Zero dimensions are not allowed.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        ElseIf mspeaker = "-------------------------------------------------------------" Or mspeaker = "" Then
            ' The separator text is a real combo item, so it can be selected and must be rejected
            ' here. SelectedItem is Nothing when no item is chosen, and VB compares a Nothing
            ' string equal to "", so the "" test covers that case.
            MsgBox("Please check your speaker selection.", MsgBoxStyle.OkCancel, "Data Entry Error")
            fValid = False
        Else
            ' This is an implicit String-to-Double conversion with current-culture rules, the same
            ' rules IsNumeric and CDbl used above.
            mwidth = sWidth
            mlength = sLength
            mheight = sHeight
            ' Each branch matches a combo item's text exactly, including irregular spacing such as
            ' "8124-- 6W tap" and "Control 47LP-- 60W tap". Editing an item in the list without
            ' editing its string here sends that choice to the Else branch. mAlpha is an angle in
            ' degrees, halved in the spacing formulas below.
            If mspeaker = "Control 414CT Micro Plus, 4"" 2-way -- 25W tap" Then
                ' Each branch sets all three of mAlpha, mPower and msensitivity, so no value from
                ' an earlier click survives a match. mAlpha 114 gives a half angle of 57° and tan
                ' 1.540, so the 1.8 ceiling-to-listener gap of the case 0 example gives ms 2.77.
                mAlpha = 114.0#
                mPower = 25.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 412C/T -- 8 ohms direct" Then
                ' The five entries of this family share mAlpha 94 and msensitivity 84 and differ
                ' only in mPower, so they give identical spacing and count. tan 47° is 1.072,
                ' giving ms 1.93 in the running example.
                mAlpha = 94.0#
                mPower = 20.0#
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 412C/T -- 15W tap" Then
                mAlpha = 94.0#
                mPower = 15.0#
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 412C/T -- 7.5W tap" Then
                mAlpha = 94.0#
                mPower = 7.5
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 412C/T -- 3.8W tap" Then
                mAlpha = 94.0#
                mPower = 3.8
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 412C/T -- 1.9W tap (70V only)" Then
                mAlpha = 94.0#
                mPower = 1.9
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 414C/T -- 8 ohms direct" Then
                ' mAlpha 92 gives tan 46° ≈ 1.036 and ms 1.86 in the running example. That is a
                ' little closer than the 1.93 of the mAlpha 94 family, since a narrower angle
                ' gives a smaller tangent.
                mAlpha = 92.0#
                mPower = 30.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T -- 25W tap" Then
                mAlpha = 92.0#
                mPower = 25.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T -- 12.5W tap" Then
                mAlpha = 92.0#
                mPower = 12.5
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T -- 6.3W tap" Then
                mAlpha = 92.0#
                mPower = 6.3
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T -- 3.2W tap (70V only)" Then
                mAlpha = 92.0#
                mPower = 3.2
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 416C/T -- 8 ohms direct" Then
                ' mAlpha 88.5 gives tan 44.25° ≈ 0.974 and ms 1.75 in the running example.
                mAlpha = 88.5
                mPower = 50.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 416C/T -- 30W tap" Then
                mAlpha = 88.5
                mPower = 30.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 416C/T -- 15W tap" Then
                mAlpha = 88.5
                mPower = 15.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 416C/T -- 7.5W tap" Then
                mAlpha = 88.5
                mPower = 7.5
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 416C/T -- 3.8W tap (70V only)" Then
                mAlpha = 88.5
                mPower = 3.8
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 418C/T, 8"" 2-way -- 8 ohms direct" Then
                ' With mAlpha 80 the half angle is 40° and tan 0.839, so the spacing shrinks to
                ' 1.51 and the square case 0 count in the 10 by 8 room rises to about 35.
                mAlpha = 80.0#
                mPower = 90.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 418C/T -- 60W tap" Then
                mAlpha = 80.0#
                mPower = 60.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 418C/T -- 30W tap" Then
                mAlpha = 80.0#
                mPower = 30.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 418C/T -- 15W tap" Then
                mAlpha = 80.0#
                mPower = 15.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 418C/T -- 7.5W tap (70V only)" Then
                mAlpha = 80.0#
                mPower = 7.5
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 414CT Micro Plus -- 12W tap" Then
                ' These entries share mAlpha 114 and msensitivity 85 with the first branch of the
                ' chain, though they sit apart from it. Position does not change the result,
                ' because the comparison uses the full text and the first matching branch wins.
                mAlpha = 114.0#
                mPower = 12.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 414CT Micro Plus -- 6W tap (70V only)" Then
                mAlpha = 114.0#
                mPower = 6.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 414C/T Micro, 4"" 2-way -- 8 ohms direct" Then
                ' This family keeps mAlpha 114 but uses msensitivity 86, so its spacing equals the
                ' entries just above while its sensitivity differs.
                mAlpha = 114.0#
                mPower = 15.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T Micro -- 10W tap" Then
                mAlpha = 114.0#
                mPower = 10.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T Micro -- 5W tap" Then
                mAlpha = 114.0#
                mPower = 5.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T Micro -- 2.5W tap" Then
                mAlpha = 114.0#
                mPower = 2.5
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T Micro -- 1.2W tap" Then
                mAlpha = 114.0#
                mPower = 1.2
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 414C/T Micro -- 0.6W tap (70V only)" Then
                mAlpha = 114.0#
                mPower = 0.6
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro Plus, 4.5"" 2-way -- 25W tap" Then
                ' mAlpha 112 gives tan 56° ≈ 1.483 and ms 2.67 in the running example. Every later
                ' entry with the same mAlpha gives the same spacing.
                mAlpha = 112.0#
                mPower = 25.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 12C/T -- 8 ohms direct" Then
                ' 91.9 gives tan 45.95° ≈ 1.034, so ms is 1.86 in the running example.
                mAlpha = 91.9
                mPower = 20.0#
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 12C/T -- 15W tap" Then
                mAlpha = 91.9
                mPower = 15.0#
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 12C/T -- 7.5W tap" Then
                mAlpha = 91.9
                mPower = 7.5
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 12C/T -- 3.8W tap" Then
                mAlpha = 91.9
                mPower = 3.8
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 12C/T -- 1.9W tap (70V only)" Then
                mAlpha = 91.9
                mPower = 1.9
                msensitivity = 84.0#
            ElseIf mspeaker = "Control 14C/T -- 8 ohms direct" Then
                ' With 89.9 the tangent is just under 1, about 0.998, so in case 0 the spacing
                ' nearly equals the ceiling-to-listener gap.
                mAlpha = 89.9
                mPower = 30.0#
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 14C/T -- 25W tap" Then
                mAlpha = 89.9
                mPower = 25.0#
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 14C/T -- 12.5W tap" Then
                mAlpha = 89.9
                mPower = 12.5
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 14C/T -- 6.3W tap" Then
                mAlpha = 89.9
                mPower = 6.3
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 14C/T -- 3.2W tap (70V only)" Then
                mAlpha = 89.9
                mPower = 3.2
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 16C/T -- 8 ohms direct" Then
                ' 86.5 gives tan 43.25° ≈ 0.941 and ms 1.69 in the running example.
                mAlpha = 86.5
                mPower = 50.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 16C/T -- 30W tap" Then
                mAlpha = 86.5
                mPower = 30.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 16C/T -- 15W tap" Then
                mAlpha = 86.5
                mPower = 15.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 16C/T -- 7.5W tap" Then
                mAlpha = 86.5
                mPower = 7.5
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 16C/T -- 3.8W tap (70V only)" Then
                mAlpha = 86.5
                mPower = 3.8
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 18C/T, 8"" 2-way -- 8 ohms direct" Then
                ' mAlpha 78 gives tan 39° ≈ 0.810 and ms 1.46, and the square case 0 count in the
                ' 10 by 8 room is then about 37.6.
                mAlpha = 78.0#
                mPower = 90.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 18C/T -- 60W tap" Then
                mAlpha = 78.0#
                mPower = 60.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 18C/T -- 30W tap" Then
                mAlpha = 78.0#
                mPower = 30.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 18C/T -- 15W tap" Then
                mAlpha = 78.0#
                mPower = 15.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 18C/T -- 7.5W tap (70V only)" Then
                mAlpha = 78.0#
                mPower = 7.5
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 24CT Micro Plus -- 12.5W tap" Then
                mAlpha = 112.0#
                ' The text converts to 12.5 in any culture; plain literals such as 7.5 in other
                ' branches give the same kind of value.
                mPower = "12" & sDecSep & "5"
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro Plus -- 6.2W tap" Then
                mAlpha = 112.0#
                ' Under a comma culture the text is "6,2" and under a point culture "6.2"; both
                ' convert to 6.2 when stored in the Double field.
                mPower = "6" & sDecSep & "2"
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro Plus -- 3.1W tap" Then
                mAlpha = 112.0#
                mPower = "3" & sDecSep & "1"
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro Plus -- 1.5W tap (70V only)" Then
                mAlpha = 112.0#
                mPower = "1" & sDecSep & "5"
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24C Micro, 4.5"" 2-way -- 8 ohms direct" Then
                ' These entries keep mAlpha 112 and msensitivity 86, so they space exactly like
                ' the mAlpha 112 entries above, whatever their mPower.
                mAlpha = 112.0#
                mPower = 15.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro -- 8W tap" Then
                mAlpha = 112.0#
                mPower = 8.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro -- 4W tap" Then
                mAlpha = 112.0#
                mPower = 4.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro -- 2W tap" Then
                mAlpha = 112.0#
                mPower = 2.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro -- 1W tap" Then
                mAlpha = 112.0#
                mPower = 1.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT Micro -- 0.5W tap (70V only)" Then
                mAlpha = 112.0#
                mPower = "0" & sDecSep & "5"
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24C, 4"" 2-way -- 16 ohms direct" Then
                ' mAlpha 99 gives tan 49.5° ≈ 1.171 and ms 2.11 in the running example.
                mAlpha = 99.0#
                mPower = 40.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT -- 30W tap" Then
                mAlpha = 99.0#
                mPower = 30.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT -- 15W tap" Then
                mAlpha = 99.0#
                mPower = 15.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT -- 7.5W tap" Then
                mAlpha = 99.0#
                mPower = "7" & sDecSep & "5"
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 24CT -- 3.7W tap (70V only)" Then
                mAlpha = 99.0#
                mPower = "3" & sDecSep & "7"
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 26DT, 6.5"" 2-way -- 60W tap" Then
                ' At 90 the half-angle tangent is exactly 1, so in case 0 these entries give a
                ' spacing equal to the ceiling-to-listener gap, as in the 1.8 example.
                mAlpha = 90.0#
                mPower = 60.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26DT -- 30W tap" Then
                mAlpha = 90.0#
                mPower = 30.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26DT -- 15W tap" Then
                mAlpha = 90.0#
                mPower = 15.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26DT -- 7.5W tap (70V only)" Then
                mAlpha = 90.0#
                mPower = "7" & sDecSep & "5"
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26C, 6.5"" 2-way -- 16 ohms direct" Then
                ' Built from text, this arrives as 93.5. tan 46.75° ≈ 1.063 gives ms 1.91 in the
                ' running example.
                mAlpha = "93" & sDecSep & "5"
                mPower = 70.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26CT -- 60W tap" Then
                mAlpha = "93" & sDecSep & "5"
                mPower = 60.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26CT -- 30W tap" Then
                mAlpha = "93" & sDecSep & "5"
                mPower = 30.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26CT -- 15W tap" Then
                mAlpha = "93" & sDecSep & "5"
                mPower = 15.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 26CT -- 7.5W tap (70V only)" Then
                mAlpha = "93" & sDecSep & "5"
                mPower = 7.5
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 23, 3.5"" 2-way -- 8 ohms direct" Then
                ' mAlpha 95 gives tan 47.5° ≈ 1.091 and ms 1.96 in the running example.
                mAlpha = 95.0#
                mPower = 25.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23T -- 5W tap (70V only)" Then
                mAlpha = 95.0#
                mPower = 5.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23T -- 10W tap (100V only)" Then
                mAlpha = 95.0#
                mPower = 10.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23-1, 3"" 2-way -- 8 ohms direct" Then
                ' This group shares mAlpha 94 with the earlier family but pairs it with
                ' msensitivity 86. Spacing therefore matches that family while the sensitivity
                ' differs by 2.
                mAlpha = 94.0#
                mPower = 50.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23-1 -- 15W tap" Then
                mAlpha = 94.0#
                mPower = 15.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23-1 -- 7.5W tap" Then
                mAlpha = 94.0#
                mPower = 7.5
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23-1 -- 3.7W tap" Then
                mAlpha = 94.0#
                mPower = 3.7
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23-1 -- 1.8W tap (70V only)" Then
                mAlpha = 94.0#
                mPower = 1.8
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 23-1L, 3"" 2-way -- 8 ohms direct" Then
                mAlpha = 94.0#
                mPower = 50.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 25, 5.25"" 2-way -- 8 ohms direct" Then
                ' 88 gives tan 44° ≈ 0.966 and ms 1.74 in the running example.
                mAlpha = 88.0#
                mPower = 75.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 25T -- 30W tap" Then
                mAlpha = 88.0#
                mPower = 30.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 25T -- 15W tap" Then
                mAlpha = 88.0#
                mPower = 15.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 25T -- 7.5W tap" Then
                mAlpha = 88.0#
                mPower = "7" & sDecSep & "5"
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 25T -- 3.7W tap (70V only)" Then
                mAlpha = 88.0#
                mPower = "3" & sDecSep & "7"
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 25-1, 5.25"" 2-way -- 8 ohms direct" Then
                ' mAlpha 84 gives tan 42° ≈ 0.900 and ms 1.62. A later direct entry repeats all
                ' three values exactly, so the two items differ only in their text.
                mAlpha = 84.0#
                mPower = 100.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 25-1 -- 30W tap" Then
                mAlpha = 84.0#
                mPower = 30.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 25-1 -- 15W tap" Then
                mAlpha = 84.0#
                mPower = 15.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 25-1 -- 7.5W tap" Then
                mAlpha = 84.0#
                mPower = 7.5
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 25-1 -- 3.7W tap (70V only)" Then
                mAlpha = 84.0#
                mPower = 3.7
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 25-1L, 5.25"" 2-way -- 8 ohms direct" Then
                mAlpha = 84.0#
                mPower = 100.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 28, 8"" 2-way -- 8 ohms direct" Then
                ' mAlpha 75 gives tan 37.5° ≈ 0.767 and ms 1.38, and a square case 0 count of
                ' about 42 in the 10 by 8 room.
                mAlpha = 75.0#
                mPower = 88.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 28T-60 -- 60W tap" Then
                mAlpha = 75.0#
                mPower = 60.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 28T-60 -- 30W tap" Then
                mAlpha = 75.0#
                mPower = 30.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 28T-60 -- 15W tap" Then
                mAlpha = 75.0#
                mPower = 15.0#
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 28T-60 -- 7.5W tap (70V only)" Then
                mAlpha = 75.0#
                mPower = "7" & sDecSep & "5"
                msensitivity = 92.0#
            ElseIf mspeaker = "Control 28-1, 8"" 2-way -- 8 ohms direct" Then
                ' mAlpha 81 gives tan 40.5° ≈ 0.854 and ms 1.54 in the running example.
                mAlpha = 81.0#
                mPower = 120.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 28-1 -- 60W tap" Then
                mAlpha = 81.0#
                mPower = 60.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 28-1 -- 30W tap" Then
                mAlpha = 81.0#
                mPower = 30.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 28-1 -- 15W tap" Then
                mAlpha = 81.0#
                mPower = 15.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 28-1 --7.5W tap (70V only)" Then
                mAlpha = 81.0#
                mPower = 7.5
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 28-1L, 8"" 2-way -- 8 ohms direct" Then
                mAlpha = 81.0#
                mPower = 120.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 25AV, 5.25"" 2-way -- 8 ohms direct" Then
                ' These entries use mAlpha 88 like an earlier family but with msensitivity 87, so
                ' they share its spacing.
                mAlpha = 88.0#
                mPower = 100.0#
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 25AV -- 60W tap" Then
                mAlpha = 88.0#
                mPower = 60.0#
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 25AV -- 30W tap" Then
                mAlpha = 88.0#
                mPower = 30.0#
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 25AV -- 15W tap" Then
                mAlpha = 88.0#
                mPower = 15.0#
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 25AV -- 7.5W tap (70V only)" Then
                mAlpha = 88.0#
                mPower = "7" & sDecSep & "5"
                msensitivity = 87.0#
            ElseIf mspeaker = "Control 42C -- 16 ohms direct" Then
                ' mAlpha 110.2 gives tan 55.1° ≈ 1.433 and ms 2.58 in the running example.
                mAlpha = 110.2
                mPower = 20.0#
                msensitivity = 83.0#
            ElseIf mspeaker = "Control 45C/T -- 8 ohms direct" Then
                ' mAlpha 104 gives tan 52° ≈ 1.280 and ms 2.30. The next two families reuse this
                ' angle with msensitivity 91.
                mAlpha = 104.0#
                mPower = 75.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 45C/T -- 60W tap" Then
                mAlpha = 104.0#
                mPower = 60.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 45C/T -- 30W tap" Then
                mAlpha = 104.0#
                mPower = 30.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 45C/T -- 15W tap" Then
                mAlpha = 104.0#
                mPower = 15.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 45C/T -- 7.5W tap (70V only)" Then
                mAlpha = 104.0#
                mPower = 7.5
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 47C/T -- 8 ohms direct" Then
                mAlpha = 104.0#
                mPower = 75.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47C/T -- 60W tap" Then
                mAlpha = 104.0#
                mPower = 60.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47C/T -- 30W tap" Then
                mAlpha = 104.0#
                mPower = 30.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47C/T -- 15W tap" Then
                mAlpha = 104.0#
                mPower = 15.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47C/T -- 7.5W tap (70V only)" Then
                mAlpha = 104.0#
                mPower = 7.5
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47LP -- 8 ohms direct" Then
                mAlpha = 104.0#
                mPower = 75.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47LP-- 60W tap" Then
                mAlpha = 104.0#
                mPower = 60.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47LP -- 30W tap" Then
                mAlpha = 104.0#
                mPower = 30.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47LP -- 15W tap" Then
                mAlpha = 104.0#
                mPower = 15.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47LP -- 7.5W tap (70V only)" Then
                mAlpha = 104.0#
                mPower = 7.5
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 47HC -- 8 ohms direct" Then
                ' mAlpha 68 is the smallest angle in the lookup: tan 34° ≈ 0.675 gives ms 1.21 and
                ' a square case 0 count of about 54 in the 10 by 8 room.
                mAlpha = 68.0#
                mPower = 75.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 47HC-- 60W tap" Then
                mAlpha = 68.0#
                mPower = 60.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 47HC -- 30W tap" Then
                mAlpha = 68.0#
                mPower = 30.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 47HC -- 15W tap" Then
                mAlpha = 68.0#
                mPower = 15.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 47HC -- 7.5W tap (70V only)" Then
                mAlpha = 68.0#
                mPower = 7.5
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 321C, 12"" coax -- 8 ohms direct" Then
                ' The text-built 78.5 gives tan 39.25° ≈ 0.817 and ms 1.47 in the running example.
                mAlpha = "78" & sDecSep & "5"
                mPower = 150.0#
                msensitivity = 94.0#
            ElseIf mspeaker = "Control 321CT -- 68W tap" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = 60.0#
                msensitivity = 94.0#
            ElseIf mspeaker = "Control 321CT -- 34W tap" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = 30.0#
                msensitivity = 94.0#
            ElseIf mspeaker = "Control 321CT -- 17W tap" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = 15.0#
                msensitivity = 94.0#
            ElseIf mspeaker = "Control 321CT -- 8.5W tap (70V only)" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = "7" & sDecSep & "5"
                msensitivity = 94.0#
            ElseIf mspeaker = "Control 322C, 12"" coax -- 8 ohms direct" Then
                mAlpha = "78" & sDecSep & "5"
                ' This family keeps mAlpha 78.5 but has higher mPower and msensitivity values than
                ' the family above, so both give the same spacing.
                mPower = 250.0#
                msensitivity = 95.0#
            ElseIf mspeaker = "Control 322CT -- 100W tap" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = 100.0#
                msensitivity = 95.0#
            ElseIf mspeaker = "Control 322CT -- 50W tap" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = 50.0#
                msensitivity = 95.0#
            ElseIf mspeaker = "Control 322CT -- 25W tap" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = 25
                msensitivity = 95.0#
            ElseIf mspeaker = "Control 322CT -- 12.5W tap (70V only)" Then
                mAlpha = "78" & sDecSep & "5"
                mPower = "12" & sDecSep & "5"
                msensitivity = 95.0#
            ElseIf mspeaker = "Control 328C, 8"" coax -- 8 ohms direct" Then
                ' 89.5 gives tan 44.75° ≈ 0.991 and ms 1.78. The next two families repeat this
                ' angle with msensitivity 90.
                mAlpha = "89" & sDecSep & "5"
                mPower = 150.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 328CT -- 68W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 60.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 328CT -- 34W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 30.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 328CT -- 17W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 15.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 328CT -- 8.5W tap (70V only)" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = "7" & sDecSep & "5"
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 226C/T, 6.5"" coax -- 8 ohms direct" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 150.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 226C/T -- 68W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 60.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 226C/T -- 34W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 30.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 226C/T -- 17W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 15.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 226C/T -- 8.5W tap (70V only)" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = "7" & sDecSep & "5"
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 227C, 6.5"" coax -- 8 ohms direct" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 150.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 227CT -- 68W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 60.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 227CT -- 34W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 30.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 227CT -- 17W tap" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = 15.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 227CT -- 8.5W tap (70V only)" Then
                mAlpha = "89" & sDecSep & "5"
                mPower = "7" & sDecSep & "5"
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 447C/T -- 8 ohms direct" Then
                ' mAlpha 106 gives tan 53° ≈ 1.327 and ms 2.39. A group near the end of the chain
                ' uses the same angle with msensitivity 88.
                mAlpha = 106.0#
                mPower = 75.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447C/T -- 60W tap" Then
                mAlpha = 106.0#
                mPower = 60.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447C/T -- 30W tap" Then
                mAlpha = 106.0#
                mPower = 30.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447C/T -- 15W tap" Then
                mAlpha = 106.0#
                mPower = 15.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447C/T -- 7.5W tap (70V only)" Then
                mAlpha = 106.0#
                mPower = 7.5
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447LP -- 8 ohms direct" Then
                mAlpha = 106.0#
                ' The Integer literal 75 widens to 75.0 on assignment, the same value that 75.0#
                ' gives elsewhere.
                mPower = 75
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447LP -- 60W tap" Then
                mAlpha = 106.0#
                mPower = 60.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447LP -- 30W tap" Then
                mAlpha = 106.0#
                mPower = 30.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447LP -- 15W tap" Then
                mAlpha = 106.0#
                mPower = 15.0#
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447LP -- 7.5W tap (70V only)" Then
                mAlpha = 106.0#
                mPower = 7.5
                msensitivity = 91.0#
            ElseIf mspeaker = "Control 447HC -- 8 ohms direct" Then
                ' mAlpha 70 gives tan 35° ≈ 0.700 and ms 1.26 in the running example.
                mAlpha = 70.0#
                mPower = 75.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 447HC-- 60W tap" Then
                mAlpha = 70.0#
                mPower = 60.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 447HC -- 30W tap" Then
                mAlpha = 70.0#
                mPower = 30.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 447HC -- 15W tap" Then
                mAlpha = 70.0#
                mPower = 15.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 447HC -- 7.5W tap (70V only)" Then
                mAlpha = 70.0#
                mPower = 7.5
                msensitivity = 93.0#

            ElseIf mspeaker = "Control 442C/T -- 16 ohms direct" Then
                ' These entries reuse mAlpha 112 and msensitivity 86, so their spacing matches the
                ' mAlpha 112 groups earlier in the chain.
                mAlpha = 112.0#
                mPower = 15.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 442C/T -- 12W tap" Then
                mAlpha = 112.0#
                mPower = 12.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 442C/T -- 6W tap" Then
                mAlpha = 112.0#
                mPower = 6.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 442C/T -- 3W tap (70V only)" Then
                mAlpha = 112.0#
                mPower = 3.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 424C/T -- 16 ohms direct" Then
                ' mAlpha 101 gives tan 50.5° ≈ 1.213 and ms 2.18. The following group repeats its
                ' values tap for tap.
                mAlpha = 101.0#
                mPower = 40.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424C/T -- 30W tap" Then
                mAlpha = 101.0#
                mPower = 30.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424C/T -- 15W tap" Then
                mAlpha = 101.0#
                mPower = 15.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424C/T -- 7.5W tap" Then
                mAlpha = 101.0#
                mPower = 7.5
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424C/T -- 3.7W tap (70V only)" Then
                mAlpha = 101.0#
                mPower = 3.7
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424LP -- 16 ohms direct" Then
                mAlpha = 101.0#
                mPower = 40.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424LP -- 30W tap" Then
                mAlpha = 101.0#
                mPower = 30.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424LP -- 15W tap" Then
                mAlpha = 101.0#
                mPower = 15.0#
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424LP -- 7.5W tap" Then
                mAlpha = 101.0#
                mPower = 7.5
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 424LP -- 3.7W tap (70V only)" Then
                mAlpha = 101.0#
                mPower = 3.7
                msensitivity = 85.0#
            ElseIf mspeaker = "Control 426C/T -- 12 ohms direct" Then
                ' 95.5 gives tan 47.75° ≈ 1.101 and ms 1.98. The two groups after this one repeat
                ' the same three values for each tap.
                mAlpha = 95.5
                mPower = 75.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T -- 60W tap" Then
                mAlpha = 95.5
                mPower = 60.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T -- 30W tap" Then
                mAlpha = 95.5
                mPower = 30.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T -- 15W tap" Then
                mAlpha = 95.5
                mPower = 15.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T -- 7.5W tap (70V only)" Then
                mAlpha = 95.5
                mPower = 7.5
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426LP -- 12 ohms direct" Then
                mAlpha = 95.5
                mPower = 75.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426LP -- 60W tap" Then
                mAlpha = 95.5
                mPower = 60.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426LP -- 30W tap" Then
                mAlpha = 95.5
                mPower = 30.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426LP -- 15W tap" Then
                mAlpha = 95.5
                mPower = 15.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426LP -- 7.5W tap (70V only)" Then
                mAlpha = 95.5
                mPower = 7.5
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T-LS -- 12 ohms direct" Then
                mAlpha = 95.5
                mPower = 75.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T-LS -- 60W tap" Then
                mAlpha = 95.5
                mPower = 60.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T-LS -- 30W tap" Then
                mAlpha = 95.5
                mPower = 30.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T-LS -- 15W tap" Then
                mAlpha = 95.5
                mPower = 15.0#
                msensitivity = 89.0#
            ElseIf mspeaker = "Control 426C/T-LS -- 7.5W tap (70V only)" Then
                mAlpha = 95.5
                mPower = 7.5
                msensitivity = 89.0#
            ElseIf mspeaker = "8124-- 6W tap" Then
                ' mAlpha 122 is the widest angle in the lookup: tan 61° ≈ 1.804 gives ms 3.25 and
                ' a square case 0 count of about 7.6 in the 10 by 8 room.
                mAlpha = 122.0#
                mPower = 6.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "8124 -- 3W tap" Then
                mAlpha = 122.0#
                mPower = 3.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "8124 -- 1.5W tap" Then
                mAlpha = 122.0#
                mPower = 1.5
                msensitivity = 93.0#
            ElseIf mspeaker = "8124 -- 0.75W tap (70V only)" Then
                mAlpha = 122.0#
                mPower = 0.75
                msensitivity = 93.0#

            ElseIf mspeaker = "8128 or 8138 -- 6W tap" Then
                ' mAlpha 77 gives tan 38.5° ≈ 0.795 and ms 1.43 in the running example.
                mAlpha = 77.0#
                mPower = 6.0#
                msensitivity = 97.0#
            ElseIf mspeaker = "8128 or 8138 -- 3W tap" Then
                mAlpha = 77.0#
                mPower = 3.0#
                msensitivity = 97.0#
            ElseIf mspeaker = "8128 or 8138 -- 1.5W tap" Then
                mAlpha = 77.0#
                mPower = 1.5
                msensitivity = 97.0#
            ElseIf mspeaker = "8128 or 8138 -- 0.75W tap (70V only)" Then
                mAlpha = 77.0#
                mPower = 0.75
                msensitivity = 97.0#

            ElseIf mspeaker = "Control 62P -- 16 ohms" Then
                ' mAlpha 96.7 gives tan 48.35° ≈ 1.124 and ms 2.02 in the running example.
                mAlpha = 96.7
                mPower = 15.0#
                msensitivity = 87.0#


            ElseIf mspeaker = "Control 64P/T, 4"" -- 8 ohms direct" Then
                mAlpha = 88.0#
                mPower = 50.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 64P/T -- 30W tap" Then
                mAlpha = 88.0#
                mPower = 30.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 64P/T -- 15W tap" Then
                mAlpha = 88.0#
                mPower = 15.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 64P/T -- 7.5W tap" Then
                mAlpha = 88.0#
                mPower = 7.5
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 64P/T -- 3.7W tap (70V only)" Then
                mAlpha = 88.0#
                mPower = 3.7
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 65P/T -- 8 ohms direct" Then
                ' 92.5 gives tan 46.25° ≈ 1.045 and ms 1.88 in the running example.
                mAlpha = 92.5
                mPower = 75.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 65P/T -- 60W tap" Then
                mAlpha = 92.5
                mPower = 60.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 65P/T -- 30W tap" Then
                mAlpha = 92.5
                mPower = 30.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 65P/T -- 15W tap" Then
                mAlpha = 92.5
                mPower = 15.0#
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 65P/T -- 7.5W tap (70V only)" Then
                mAlpha = 92.5
                mPower = 7.5
                msensitivity = 86.0#
            ElseIf mspeaker = "Control 67P/T -- 8 ohms direct" Then
                ' mAlpha 91 gives tan 45.5° ≈ 1.018 and ms 1.83 in the running example.
                mAlpha = 91.0#
                mPower = 75.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 67P/T -- 60W tap" Then
                mAlpha = 91.0#
                mPower = 60.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 67P/T -- 30W tap" Then
                mAlpha = 91.0#
                mPower = 30.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 67P/T -- 15W tap" Then
                mAlpha = 91.0#
                mPower = 15.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 67P/T -- 7.5W tap (70V only)" Then
                mAlpha = 91.0#
                mPower = 7.5
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 67HC -- 8 ohms direct" Then
                ' 70.3 gives tan 35.15° ≈ 0.704 and ms 1.27 in the running example.
                mAlpha = 70.3
                mPower = 75.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 67HC -- 60W tap" Then
                mAlpha = 70.3
                mPower = 60.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 67HC -- 30W tap" Then
                mAlpha = 70.3
                mPower = 30.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 67HC -- 15W tap" Then
                mAlpha = 70.3
                mPower = 15.0#
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 67HC -- 7.5W tap (70V only)" Then
                mAlpha = 70.3
                mPower = 7.5
                msensitivity = 93.0#
            ElseIf mspeaker = "Control 68HP -- 8 ohms direct" Then
                ' mAlpha 84 matches an earlier family, so spacing is the same as there. These
                ' entries carry mPower values from 150 down to 8.5.
                mAlpha = 84.0#
                mPower = 150.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 68HP -- 68W tap" Then
                mAlpha = 84.0#
                mPower = 68.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 68HP -- 34W tap" Then
                mAlpha = 84.0#
                mPower = 34.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 68HP -- 17W tap" Then
                mAlpha = 84.0#
                mPower = 17.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "Control 68HP -- 8.5W tap (70V only)" Then
                mAlpha = 84.0#
                mPower = 8.5
                msensitivity = 90.0#
            ElseIf mspeaker = "CSS8004 -- 5W tap" Then
                ' 107.3 gives tan 53.65° ≈ 1.359 and ms 2.45 in the running example.
                mAlpha = 107.3
                mPower = 5.0#
                msensitivity = 90.0#
            ElseIf mspeaker = "CSS8004 -- 2.5W tap" Then
                mAlpha = 107.3
                mPower = 2.5
                msensitivity = 90.0#
            ElseIf mspeaker = "CSS8004 -- 1.3W tap" Then
                mAlpha = 107.3
                mPower = 1.3
                msensitivity = 90.0#
            ElseIf mspeaker = "CSS8004 -- 0.7W tap (70V & 25V only)" Then
                mAlpha = 107.3
                mPower = 0.7
                msensitivity = 90.0#
            ElseIf mspeaker = "CSS8008 -- 5W tap" Then
                ' mAlpha 91 again, now with msensitivity 96, so these entries space like the
                ' earlier mAlpha 91 family.
                mAlpha = 91.0#
                mPower = 5.0#
                msensitivity = 96.0#
            ElseIf mspeaker = "CSS8008 -- 2.5W tap" Then
                mAlpha = 91.0#
                mPower = 2.5
                msensitivity = 96.0#
            ElseIf mspeaker = "CSS8008 -- 1.3W tap" Then
                mAlpha = 91.0#
                mPower = 1.3
                msensitivity = 96.0#
            ElseIf mspeaker = "CSS8008 -- 0.7W tap (70V & 25V only)" Then
                mAlpha = 91.0#
                mPower = 0.7
                msensitivity = 96.0#
            ElseIf mspeaker = "CSS8018 -- 10W tap" Then
                ' 89.4 gives tan 44.7° ≈ 0.990 and ms 1.78. The next group repeats the same four
                ' sets of values.
                mAlpha = 89.4
                mPower = 10.0#
                msensitivity = 97.0#
            ElseIf mspeaker = "CSS8018 -- 5W tap" Then
                mAlpha = 89.4
                mPower = 5.0#
                msensitivity = 97.0#
            ElseIf mspeaker = "CSS8018 -- 2.5W tap" Then
                mAlpha = 89.4
                mPower = 2.5
                msensitivity = 97.0#
            ElseIf mspeaker = "CSS8018 -- 1.3W tap (70V & 25V only)" Then
                mAlpha = 89.4
                mPower = 1.3
                msensitivity = 97.0#
            ElseIf mspeaker = "LCT 81 C/T -- 10W tap" Then
                mAlpha = 89.4
                mPower = 10.0#
                msensitivity = 97.0#
            ElseIf mspeaker = "LCT 81 C/T -- 5W tap" Then
                mAlpha = 89.4
                mPower = 5.0#
                msensitivity = 97.0#
            ElseIf mspeaker = "LCT 81 C/T -- 2.5W tap" Then
                mAlpha = 89.4
                mPower = 2.5
                msensitivity = 97.0#
            ElseIf mspeaker = "LCT 81 C/T -- 1.3W tap (70V & 25V only)" Then
                mAlpha = 89.4
                mPower = 1.3
                msensitivity = 97.0#
            ElseIf mspeaker = "Control 445C/T -- 8 ohms direct" Then
                ' This group shares mAlpha 106 with earlier families but uses msensitivity 88.
                mAlpha = 106.0#
                mPower = 75.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 445C/T -- 60W tap" Then
                mAlpha = 106.0#
                mPower = 60.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 445C/T -- 30W tap" Then
                mAlpha = 106.0#
                mPower = 30.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 445C/T -- 15W tap" Then
                mAlpha = 106.0#
                mPower = 15.0#
                msensitivity = 88.0#
            ElseIf mspeaker = "Control 445C/T -- 7.5W tap (70V only)" Then
                mAlpha = 106.0#
                mPower = 7.5
                msensitivity = 88.0#
            Else
                ' This is reached for any item that has no branch above.
                MsgBox("Please check your speaker selection.", MsgBoxStyle.OkCancel, "Data Entry Error")
                ' With fValid False the dialog stays open and the Last* values are left unchanged,
                ' even though the calculation below still runs.
                fValid = False
            End If

            ' calculate s and N
            Dim pi As Object = CDbl("3" & sDecSep & "1415927")
            ' The first validation check rules out -1, so mLayout is 0 or 1 here, and anything
            ' other than 0 takes the hexagonal branch. pi above is built from culture text for the
            ' same reason as sDecSep. Being an Object, it makes the trigonometric expressions
            ' below late-bound.
            If mLayout = 0 Then 'square
                ' Case numbers follow the radio buttons top to bottom: 0 Maximum Overlap, 1
                ' Minimum Overlap, 2 Edge-to-Edge, 3 1.4 x, 4 2 x. Load and btnOK_Click use the
                ' same numbering, so all three places must change together.
                Select Case mSquare
                    ' mSquare is 0 to 4 here, because the first check rejected -1, so exactly one
                    ' case runs and every result field is assigned.
                    Case 0 'Maximum Overlap-- 1.4 variation
                        ' mAlpha * 2 * pi / 360 is mAlpha in radians, and the / 2 halves it.
                        ' Spacing is the ceiling-to-listener distance times tan of that half
                        ' angle. Example: ceiling 3, listener 1.2, mAlpha 90 gives tan(45°) = 1
                        ' and ms = 1.8.
                        ms = (mheight - lisn_hgt) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' This reads the property s, which returns ms, so ms must be assigned
                        ' before this line and the two after it. The count is floor area over s
                        ' squared and is not rounded: a 10 by 8 room with s = 1.8 gives 80 / 3.24
                        ' = 24.69.
                        mN = ((mlength * mwidth) / (s ^ 2))
                        ' For s = 1.8 this gives 1.273.
                        ma = s / System.Math.Sqrt(2)
                        mb = 0
                        ' This is converted from culture text to Double. Across the five square
                        ' cases the value falls as the spacing factor grows, from 5.17 down to
                        ' 0.19.
                        madd_spl = "5" & sDecSep & "17"
                        ' These three strings are literal per case and do not depend on the room
                        ' or speaker, so two results with the same layout and spacing carry
                        ' identical text.
                        sLayout_type = "Square"
                        sSpacingSelection = "Maximum Overlap"
                        ' sVariation stays a String, so it keeps the local separator, for example
                        ' "1,4" under a comma culture. Its figure matches the dB value on the
                        ' chosen radio button.
                        sVariation = "1" & sDecSep & "4"
                    ' Case 1 has the same structure as case 0. Only the factor in front of the
                    ' height gap changes, and every later field is recomputed from the new s.
                    Case 1 'Minimum Overlap-2dBs
                        ' This is the case 0 spacing times √2, so the 1.8 example becomes 2.55.
                        ms = (System.Math.Sqrt(2) * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' With s = 2.55 the 10 by 8 room gives 80 / 6.48 = 12.35, half the case 0
                        ' count, because s² doubles.
                        mN = ((mlength * mwidth) / (s ^ 2))
                        ' For s = 2.55, a is 1.8, which equals the case 0 spacing.
                        ma = s / System.Math.Sqrt(2)
                        mb = 0
                        madd_spl = "2" & sDecSep & "02"
                        sLayout_type = "Square"
                        sSpacingSelection = "Minimum Overlap"
                        sVariation = "2" & sDecSep & "0"
                    Case 2 'Edge-to-Edge
                        ' With a factor of 2, the example becomes 3.6.
                        ms = (2 * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' s = 3.6 gives 80 / 12.96 = 6.17 in the example room.
                        mN = ((mlength * mwidth) / (s ^ 2))
                        ' a is 2.55 for s = 3.6.
                        ma = s / System.Math.Sqrt(2)
                        mb = 0
                        madd_spl = "0" & sDecSep & "66"
                        sLayout_type = "Square"
                        sSpacingSelection = "Edge-to-Edge"
                        sVariation = "4" & sDecSep & "35"
                    Case 3 '1.4*edge-to-edge
                        ' The factor is 2.8, with the 1.4 built as culture text before CDbl; the
                        ' example becomes 5.04.
                        ms = ((CDbl("1" & sDecSep & "4") * 2) * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' s = 5.04 gives 80 / 25.40 = 3.15 in the example room.
                        mN = ((mlength * mwidth) / (s ^ 2))
                        ' a is 3.56 for s = 5.04.
                        ma = s / System.Math.Sqrt(2)
                        mb = 0
                        madd_spl = "0" & sDecSep & "35"
                        sLayout_type = "Square"
                        sSpacingSelection = "1.4 x Edge-to-Edge"
                        sVariation = "6" & sDecSep & "83"
                    Case 4 '2 * edge-to edge
                        ' With a factor of 4, the example becomes 7.2.
                        ms = (4 * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' s = 7.2 gives 80 / 51.84 = 1.54, so in a small room the count can fall
                        ' below 2; the value is passed on as it is.
                        mN = ((mlength * mwidth) / (s ^ 2))
                        ' a is 5.09 for s = 7.2.
                        ma = s / System.Math.Sqrt(2)
                        mb = 0
                        madd_spl = "0" & sDecSep & "19"
                        sLayout_type = "Square"
                        sSpacingSelection = "2 x Edge-to-Edge"
                        sVariation = "10" & sDecSep & "44"
                End Select
            Else    'hexagonal
                ' The spacing factors match the square cases except case 1, which uses √3 where
                ' the square grid uses √2. The count, a and b use the hexagonal formulas.
                Select Case mHex
                    ' mHex is 0 to 4 here by the same reasoning as mSquare, so one case always
                    ' runs.
                    Case 0 'Maximum Overlap -1.2dB variation
                        ms = (mheight - lisn_hgt) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' The hexagonal count is 2/√3 ≈ 1.155 times the square count for the same
                        ' s. The 10 by 8 room with s = 1.8 gives about 28.5.
                        mN = 2 / System.Math.Sqrt(3) * (mlength * mwidth) / (s ^ 2)
                        ' For s = 1.8 this gives a = 1.559 and b = 0.9.
                        ma = s * System.Math.Sqrt(3) / 2
                        mb = s / 2
                        ' Across the five hexagonal cases this falls from 5.38 down to 0.28.
                        madd_spl = "5" & sDecSep & "38"
                        sLayout_type = "Hexagonal"
                        sSpacingSelection = "Maximum Overlap"
                        sVariation = "1" & sDecSep & "2"

                    ' The √3 factor puts this spacing between the square case 1 factor √2 and the
                    ' edge-to-edge factor 2.
                    Case 1 'Minimum Overlap -2.6dB
                        ' With the factor √3, the 1.8 example becomes 3.12.
                        ms = (System.Math.Sqrt(3) * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)

                        ' With s = 3.12 the example room gives 1.1547 × 80 / 9.72 ≈ 9.5.
                        mN = 2 / System.Math.Sqrt(3) * (mlength * mwidth) / (s ^ 2)
                        ' For s = 3.12, a is 2.7 and b is 1.56.
                        ma = s * System.Math.Sqrt(3) / 2
                        mb = s / 2
                        madd_spl = "1" & sDecSep & "36"
                        sLayout_type = "Hexagonal"
                        sSpacingSelection = "Minimum Overlap"
                        sVariation = "2" & sDecSep & "6"

                    Case 2 'Edge-to-Edge  5-4dB
                        ' This spacing equals square case 2, 3.6 in the example, so only the 2/√3
                        ' count factor and the a and b formulas differ.
                        ms = (2 * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' This gives about 7.13 in the example room.
                        mN = 2 / System.Math.Sqrt(3) * (mlength * mwidth) / (s ^ 2)
                        ' For s = 3.6, a is 3.12 and b is 1.8.
                        ma = s * System.Math.Sqrt(3) / 2
                        mb = s / 2
                        madd_spl = "0" & sDecSep & "95"
                        sLayout_type = "Hexagonal"
                        sSpacingSelection = "Edge-to-Edge"
                        sVariation = "5" & sDecSep & "4"
                    Case 3 '1.4 * edge-to-edge
                        ' Same 2.8 factor as square case 3, giving 5.04 in the example.
                        ms = ((CDbl("1" & sDecSep & "4") * 2) * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' This gives about 3.64 in the example room.
                        mN = 2 / System.Math.Sqrt(3) * (mlength * mwidth) / (s ^ 2)
                        ' a is 4.36 and b is 2.52, so the 8-wide example room gives 8 / 4.36 =
                        ' 1.83 and passes the narrow-room check.
                        ma = s * System.Math.Sqrt(3) / 2
                        mb = s / 2
                        madd_spl = "0" & sDecSep & "5"
                        sLayout_type = "Hexagonal"
                        sSpacingSelection = "1.4 x Edge-to-Edge"
                        sVariation = "10" & sDecSep & "2"
                    Case 4 '2 * edge-to-edge
                        ' Same factor 4 as square case 4, giving 7.2 in the example.
                        ms = (4 * (mheight - lisn_hgt)) * System.Math.Tan(((mAlpha * 2) * pi / 360) / 2)
                        ' This gives about 1.78 in the example room.
                        mN = 2 / System.Math.Sqrt(3) * (mlength * mwidth) / (s ^ 2)
                        ' a is 6.24, so the 8-wide example room gives 8 / 6.24 = 1.28, and the
                        ' check after this block rejects it.
                        ma = s * System.Math.Sqrt(3) / 2
                        mb = s / 2
                        madd_spl = "0" & sDecSep & "28"
                        sLayout_type = "Hexagonal"
                        sSpacingSelection = "2 x Edge-to-Edge"
                        sVariation = "17" & sDecSep & "3"
                End Select
            End If  ' layout type
        End If
        ' The String on the right converts to Double with current-culture rules, so the limit is
        ' 1.6. Example: width 8 with a = 1.559 gives 5.1 and passes, while width 2 gives 1.28 and
        ' is rejected. This test sits after the End If of the validation chain, so it runs only
        ' when every earlier check passed and mwidth and a hold this pass's values.
        If fValid And mLayout = 1 And mwidth / a <= "1" & sDecSep & "6" Then
            ' This check follows the calculation, so the user sees it only after every input error
            ' is cleared. A hexagonal case with a smaller factor shrinks a and can also pass: in
            ' the 8-wide example, case 3 passes where case 4 fails.
            MsgBox("This room is too narrow for the Hexagonal layout selected." & Chr(13) & Chr(10) &
               "Please choose a Square layout.", MsgBoxStyle.OkCancel, "Layout/Spacing Error")
            fValid = False
        End If
        ' Each failed branch above has already shown its own message, so this step only decides
        ' whether the dialog stays open.
        If fValid = False Then
            ' btnOK has no DialogResult of its own, so None here keeps the dialog open and the
            ' user can correct the input.
            Me.DialogResult = DialogResult.None
        Else
            ' These values are remembered only after a fully valid OK, and Load reads them back to
            ' prefill the next dialog.
            LastHeight = txtHeight.Text
            LastLength = txtLength.Text
            LastWidth = txtWidth.Text
            ' LastLayout gets 0 or 1 here, because a valid pass excludes -1. Load tests it against
            ' exactly those two values.
            LastLayout = mLayout
            ' This reads the combo again rather than using mspeaker, and both hold the same item
            ' at this point.
            LastSpeaker = cmdSpkrMdl.SelectedItem
            ' Load compares LastSquare and LastHex with the strings "0" to "4". The indices stored
            ' here must keep that numbering.
            LastSquare = mSquare
            ' After a valid OK, one of LastSquare and LastHex is always -1. That value matches
            ' none of Load's tests for "0" to "4", so only the chosen layout's button is restored.
            LastHex = mHex
            ' Only a fully valid OK closes the dialog, with OK.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
