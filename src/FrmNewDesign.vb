''' <summary>
''' Draws a scaled plan of a rectangular room with a computed grid of speakers, its spacing
''' dimensions and a table of design results, and can print or save the design. A caller fills the
''' write-only properties with room size, speaker data, spacing and layout choice, then shows the
''' form. Every Paint event runs PaintScreen, which works out row and column counts and wall
''' distances, draws the plan straight onto the form, moves and fills the result labels, and
''' computes sound levels and amplifier power. Printing captures the painted client area into a
''' bitmap, which the PrintPage handler centres on one page. Saving writes one tab-separated line of
''' the main inputs.
''' </summary>
Public Class FrmNewDesign
    Inherits System.Windows.Forms.Form

    Declare Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As IntPtr

    ''' <summary>
    ''' Stays -1 until the caller sets it. PaintScreen uses the square grid when this is 0, or when
    ''' mN is 4.5 or less, and the staggered grid otherwise. MnuSave writes the raw value.
    ''' </summary>
    Dim mLayout As Integer = -1
    ''' <summary>
    ''' Like mLayout, these stay -1 unless set; in this class they are only written out by MnuSave.
    ''' </summary>
    Dim mSquare As Integer = -1
    Dim mHex As Integer = -1
    Dim mlength As Double
    Dim mwidth As Double
    Dim mheight As Double
    Dim mspeaker As String
    Dim mAlpha As Double
    Dim mPower As Double
    Dim msensitivity As Double
    ''' <summary>
    ''' Single pitch used for both rows and columns in the square layout.
    ''' </summary>
    Dim ms As Double
    ''' <summary>
    ''' Compared with 4.5 wherever the layout is chosen; at or below it the square layout is used
    ''' even when mLayout is not 0.
    ''' </summary>
    Dim mN As Double
    ''' <summary>
    ''' Row pitch across the room width for the staggered layout; each staggered sub-grid steps by
    ''' twice this value.
    ''' </summary>
    Dim ma As Double
    ''' <summary>
    ''' Column pitch along the room length for the staggered layout; each sub-grid steps by twice
    ''' this value.
    ''' </summary>
    Dim mb As Double
    ''' <summary>
    ''' Added in dB to every SPL result; PaintScreen forces it to 0 when the design has a single
    ''' speaker.
    ''' </summary>
    Dim madd_spl As Double
    Dim sLayout_type As String
    Dim sSpacingSelection As String
    Dim sVariation As String
    Dim mProjectName As String
    Dim mProjectDate As String
    ''' <summary>
    ''' Held as text but subtracted from mheight in the SPL formulas, where Visual Basic converts it
    ''' to a number.
    ''' </summary>
    Dim mlisn_hgt As String = LH
    ''' <summary>
    ''' Pixels per room unit, chosen so the room length spans about max_width pixels; as an Integer
    ''' the ratio is rounded.
    ''' </summary>
    Dim view_scale As Integer
    Dim max_width As Integer = 400
    ''' <summary>
    ''' origin_x serves as the plan's top margin and origin_y as its left margin.
    ''' </summary>
    Dim origin_x As Integer = 40
    Dim origin_y As Integer = 50
    ''' <summary>
    ''' x_max holds the row count and y_max the column count; the drawing loops run x down the rows
    ''' and y across the columns.
    ''' </summary>
    Dim x_max As Double
    Dim y_max As Double
    Dim x_coord As Double
    Dim y_coord As Double
    Dim x As Integer
    Dim y As Integer
    ''' <summary>
    ''' Incremented once per star drawn, then shown and used for amplifier power.
    ''' </summary>
    Dim speaker_count As Integer
    Dim buffer As String
    Dim szLabel As String
    Dim szUnits As String
    Dim outstr_project_name As String = "Project Name:  "
    Dim outstr_sdate As String = "Printout Date:  "
    Dim outstr_speaker_type As String = "Type of Speaker/Connection:  "
    Dim outstr_length As String = "Room Length: "
    Dim outstr_swidth As String = "Room Width: "
    Dim outstr_sheight As String = "Ceiling Height: "
    Dim outstr_lisn_height As String = "Listener Height: "
    Dim outstr_layout_type As String = "Layout Type:  "
    Dim outstr_spacing_selection As String = "Spacing Selection:  "
    Dim outstr_variation As String = "Expected Level Variation (dB):  "
    Dim outstr_number As String = "Number of Speakers:  "
    Dim outstr_rows As String = "Number of Rows:  "
    Dim outstr_columns As String = "Number of Columns:  "
    Dim outstr_row_spacing As String = "Row Spacing: "
    Dim outstr_col_spacing As String = "Column Spacing: "
    Dim outstr_side_dist As String = "Row Distance from Each Side Wall: "
    Dim outstr_end_dist As String = "Column Distance from Each End Wall: "
    Dim outstr_power As String = "Recommended Amplifier Power (watts):  "
    Dim outstr_avg_spl As String = "Maximum Continuous Average SPL (Pink Noise, dB):  "
    Dim outstr_peak_spl As String = "Maximum Continuous Peak SPL (Pink Noise, dB):  "
    Dim outstr_avg_musicspeech As String = "Maximum Continuous Average SPL (music speech, dB):  "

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
        Set(ByVal value As String)
            sLayout_type = value
        End Set
    End Property

    Public WriteOnly Property SpacingSelection() As String
        Set(ByVal value As String)
            sSpacingSelection = value
        End Set
    End Property

    Public WriteOnly Property Variation() As String
        Set(ByVal value As String)
            sVariation = value
        End Set
    End Property

    ''' <summary>
    ''' Takes any object but stores it in the String field mlisn_hgt.
    ''' </summary>
    Public WriteOnly Property lisn_hgt() As Object
        Set(ByVal value As Object)
            mlisn_hgt = value
        End Set
    End Property
    ''' <summary>
    ''' Recomputes and redraws everything on each call, so it runs repeatedly. It reads every
    ''' property-backed field and the UNITS registry entry. As side effects it updates
    ''' speaker_count, and it clears madd_spl for a single-speaker grid.
    ''' </summary>
    Private Sub PaintScreen(ByVal myhWnd As IntPtr, ByVal bprint As Boolean)
        Dim pwr_required As Double
        Dim avg_spl_pink As Double
        Dim avg_spl_music As Double
        Dim pk_spl_pink As Double
        Dim col_spacing As Double
        Dim row_spacing As Double
        Dim Valstring() As Object
        Dim num_str As String
        Dim row_w As Integer
        Dim row_e As Double
        Dim col_w As Integer
        Dim col_e As Double

        ' Begin PaintScreen for NewDesign Form
        Dim lVertDec As Double
        Dim lHorzDec As Double
        Dim lVert As Double
        Dim lHorz As Double
        Dim sUnits As String
        Dim iHorz As Integer
        Dim iVert As Integer
        Dim p As System.Drawing.StringFormat
        Dim r As System.Drawing.StringFormat

        ' Chooses the unit suffix appended to the wall captions and the length, width and
        ' listener-height labels.
        If GetRegistryEntry("UNITS") = "english" Then
            sUnits = "(feet)"
        End If
        If GetRegistryEntry("UNITS") = "metric" Then
            sUnits = "(meters)"
        End If

        ' Both branches fit speakers to a wall with the same rule. The square branch uses one
        ' pitch, ms, in both directions; the staggered branch uses ma for rows and mb for columns.
        If (mLayout = 0 Or mN <= 4.5) Then
            row_e = mwidth / ms
            ' A ratio up to 1.6 pitches fits only one row, which is centred on the width.
            If (row_e <= 1.6) Then
                row_w = 1
                row_spacing = mwidth / 2
            Else
                ' Splits the ratio's text into whole and fractional parts. A fraction up to 0.6
                ' keeps the whole count and shares one pitch plus the fraction between the two
                ' wall gaps. Above 0.6, one more row is added and only the fraction is shared.
                ' Example: width 30 and ms 8 give 3.75, so 4 rows with 3.0 at each side (3 + 3×8 +
                ' 3 = 30). Width 26 gives 3.25, so 3 rows with 5.0 at each side.
                Valstring = Split(row_e.ToString, ".", , CompareMethod.Binary)
                If (Valstring.Length > 0) Then
                    If Valstring.Length > 1 Then
                        lVertDec = CDbl("." & Valstring(1))
                    End If
                    lVert = CDbl(Valstring(0))
                End If
                If lVertDec <= 0.6 Then
                    row_w = lVert
                    row_spacing = (1 + lVertDec) / 2 * ms
                Else
                    row_w = lVert + 1
                    row_spacing = lVertDec / 2 * ms
                End If
            End If

            ' Applies the same fitting rule along the room length to get the column count and the
            ' distance from each end wall.
            col_e = mlength / ms
            If col_e <= 1.6 Then
                col_w = 1
                col_spacing = mlength / 2
            Else
                Valstring = Split(col_e.ToString, ".", , CompareMethod.Binary)
                If (Valstring.Length > 0) Then
                    If Valstring.Length > 1 Then
                        lHorzDec = CDbl("." & Valstring(1))
                    End If
                    lHorz = CInt(Valstring(0))
                End If
                If lHorzDec <= 0.6 Then
                    col_w = lHorz
                    col_spacing = (1 + lHorzDec) / 2 * ms
                Else
                    col_w = lHorz + 1
                    col_spacing = lHorzDec / 2 * ms
                End If
            End If
        Else
            ' Same rule against the row pitch ma. Width 30 with ma 8 still gives 4 row positions,
            ' but the drawing loops fill them alternately.
            row_e = mwidth / ma
            If row_e <= 1.6 Then
                row_w = 1
                row_spacing = mwidth / 2
            Else
                Valstring = Split(row_e.ToString, ".", , CompareMethod.Binary)
                If (Valstring.Length > 0) Then
                    If Valstring.Length > 1 Then
                        lVertDec = CDbl("." & Valstring(1))
                    End If
                    lVert = CInt(Valstring(0))
                End If
                If lVertDec <= 0.6 Then
                    row_w = lVert
                    row_spacing = (1 + lVertDec) / 2 * ma
                Else
                    row_w = lVert + 1
                    row_spacing = lVertDec / 2 * ma
                End If
            End If

            ' Same rule along the length against the column pitch mb.
            col_e = mlength / mb
            If col_e <= 1.6 Then
                col_w = 1
                col_spacing = mlength / 2
            Else
                Valstring = Split(col_e.ToString, ".", , CompareMethod.Binary)
                If (Valstring.Length > 0) Then
                    If Valstring.Length > 1 Then
                        lHorzDec = CDbl("." & Valstring(1))
                    End If
                    lHorz = CInt(Valstring(0))
                End If
                If lHorzDec <= 0.6 Then
                    col_w = lHorz
                    col_spacing = (1 + lHorzDec) / 2 * mb
                Else
                    col_w = lHorz + 1
                    col_spacing = lHorzDec / 2 * mb
                End If
            End If
        End If

        ' A one-by-one grid holds a single speaker, so the added SPL is cleared through the
        ' add_spl property; the SPL results below then use 0.
        If col_w * row_w = 1 Then
            add_spl = 0
        End If

        ' The count lives in a field, so it must restart here or repeated Paint events would keep
        ' adding to it.
        speaker_count = 0

        x_max = row_w
        y_max = col_w

        ' Example: length 50 gives 8 pixels per unit and a 400-pixel plan. Length 60 gives 6.67,
        ' stored as 7, so the plan runs to 420 pixels.
        view_scale = max_width / mlength

        Dim blue_pen As New System.Drawing.Pen(Color.Blue, 2)
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        Dim pts(3) As System.Drawing.Point
        Dim r1 As System.Drawing.Rectangle
        Dim rect_width As Double
        Dim rect_height As Double
        Dim x1 As Double
        Dim x2 As Double
        Dim y1 As Double
        Dim y2 As Double
        Dim rg As System.Drawing.Region
        Dim fnt As System.Drawing.Font
        Dim xmid As Integer
        Dim ymid As Integer
        Dim rmid As Integer
        Dim tmid As Integer
        Dim bmid As Integer
        Dim grph As System.Drawing.Graphics
        Dim offset As Integer
        Dim side_width As Integer
        Dim side_height As Integer

    ' draw filled white rect
        y1 = origin_y ' South
        ' Only the differences of these four values are used. rect_width works out to view_scale ×
        ' length and rect_height to view_scale × width. With scale 8, a 50 by 30 room becomes a
        ' 400 by 240 rectangle at left 50, top 40.
        y2 = -origin_x ' West
        x1 = -origin_x - view_scale * mwidth ' North
        x2 = origin_y + view_scale * mlength ' East

        rect_width = x2 - y1
        rect_height = y2 - x1
        r1 = New System.Drawing.Rectangle(origin_y, origin_x, CInt(rect_width), CInt(rect_height))

        rg = New System.Drawing.Region(path)

        fnt = New System.Drawing.Font("Arial", 10.0!)

        p = New System.Drawing.StringFormat
        r = New System.Drawing.StringFormat
        p.LineAlignment = System.Drawing.StringAlignment.Center
        p.Alignment = System.Drawing.StringAlignment.Center
        ' Vertical text is used for the two end-wall captions at the plan's left and right sides.
        r.FormatFlags = System.Drawing.StringFormatFlags.DirectionVertical


        ' Draws straight onto the form's window, so nothing here is kept; the next Paint draws it
        ' all again.
        grph = System.Drawing.Graphics.FromHwnd(Me.Handle)
        path.StartFigure()
        path.AddRectangle(r1)
        rg = New System.Drawing.Region(path)
        grph.FillRegion(New SolidBrush(Color.White), rg)

        ' Rooms shorter than 100 units get their side-wall captions left-aligned at the plan's
        ' left edge; longer ones are centred at half the plan width. Setting p to Near also
        ' left-aligns every later string drawn with p in this call, including the dimension
        ' numbers and stars.
        If mlength < 100 Then
            p.Alignment = System.Drawing.StringAlignment.Near
            xmid = origin_y

        Else
            xmid = rect_width / 2
        End If
        ' The top caption sits 30 px from the top of the form, and the left end-wall caption 30 px
        ' from its left edge, halfway down the plan.
        tmid = 30
        rmid = 30
        ymid = rect_height / 2
        If mlength < 100 Then
            bmid = 50

        Else
            bmid = rect_width / 2
        End If
        ' Just below the rectangle, which starts at origin_x, plus a 10 px gap: height 300 gives 350.
        ' All result labels are stacked from this value.
        offset = origin_x + rect_height + 10
        ' Places the right-hand end-wall caption at the plan's right edge, halfway down.
        side_width = origin_y + rect_width
        side_height = rect_height / 2

        ' Draws the four wall captions in order: top side wall, left end wall, bottom side wall
        ' below the plan, and right end wall.
        grph.DrawString("Side Wall " & mlength & " " & sUnits, fnt, New SolidBrush(Color.Black), xmid, tmid, p)
        grph.DrawString("End wall " & mwidth & " " & sUnits, fnt, New SolidBrush(Color.Black), rmid, ymid, r)
        grph.DrawString("Side Wall " & mlength & " " & sUnits, fnt, New SolidBrush(Color.Black), bmid, offset, p)
        grph.DrawString("End wall " & mwidth & " " & sUnits, fnt, New SolidBrush(Color.Black), side_width, side_height, r)

        Dim crVariousHeight As SizeF
    ' Draw speakers
        x = 1
        y = 1
        Dim numFont As Font
        numFont = New System.Drawing.Font("Arial", 8.0!)
        ' Each outer pass draws one column. y_coord restarts at the first row's distance from the
        ' top wall, and x_coord moves one pitch right after the first column. The inner loop steps
        ' y_coord down one pitch per row and draws a star at each position.
        If mLayout = 0 Or mN <= 4.5 Then
            While y <= y_max
                y_coord = origin_x + view_scale * row_spacing
                ' Only the first column carries the dimension numbers.
                If y = 1 Then
                    ' First Speaker - Draw spacing dimensions
                    x_coord = origin_y + view_scale * col_spacing
                    num_str = col_spacing.ToString("#0.0")
                    crVariousHeight = grph.MeasureString(num_str, numFont)
                    ' Centres the number in the gap between the left wall and the first column:
                    ' half of the gap width minus the text width.
                    iHorz = CInt(col_spacing * view_scale - crVariousHeight.Width) / 2
                    iVert = crVariousHeight.Height / 2
                    grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), origin_y + iHorz, CInt(y_coord - iVert), p)    'Distance from front wall

                    'Side Distance
                    If y_max > 1 Then
                        ' A gap between columns exists only with more than one column; it is
                        ' labelled to the right of the first speaker.
                        num_str = ms.ToString("#0.0")
                        crVariousHeight = grph.MeasureString(num_str, numFont)
                        iHorz = CInt(ms * view_scale - crVariousHeight.Width) / 2
                        iVert = crVariousHeight.Height / 2
                        grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), CInt(x_coord + iHorz), CInt(y_coord - iVert), p)    'distance from each speaker
                    End If
                    ' Distance from sidewall
                    If x_max > 1 Then
                        ' With more than one row, the pitch between rows is labelled below the
                        ' first speaker.
                        num_str = ms.ToString("#0.0")
                        crVariousHeight = grph.MeasureString(num_str, numFont)
                        iHorz = CInt(ms * view_scale - crVariousHeight.Width) / 2
                        iVert = crVariousHeight.Height / 2
                        grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), CInt(x_coord + iVert), CInt(y_coord + iHorz), p)    'distance from each speaker
                    End If
                    'rowSpacing
                    num_str = row_spacing.ToString("#0.0")
                    ' Labels the distance from the top wall to the first speaker, centred
                    ' vertically in that gap.
                    crVariousHeight = grph.MeasureString(num_str, numFont)
                    iHorz = CInt(row_spacing * view_scale - crVariousHeight.Width) / 2
                    iVert = crVariousHeight.Height / 2
                    grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), CInt(x_coord + iVert), origin_x + iHorz, p) 'distance from side
                Else

                    ' Later columns start one pitch to the right of the previous one.
                    x_coord = x_coord + view_scale * ms
                End If
                While x <= x_max
                    If x <> 1 Then
                        y_coord = y_coord + view_scale * ms
                    End If
                    num_str = "*"
                    crVariousHeight = grph.MeasureString(num_str, numFont)
                    iHorz = CInt(row_spacing * view_scale - iHorz) / 2
                    iVert = iVert / 2
                    grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), CInt(x_coord), CInt(y_coord), p)

                    ' The count comes from stars actually drawn, so the results table always
                    ' matches the plan.
                    speaker_count = speaker_count + 1
                    x = x + 1
                End While
                y = y + 1
                ' Resets the row index so the next column starts again at the first row.
                x = 1
            End While
        Else
            ' The first pass draws positions where both the row and column indices are odd. Each
            ' sub-grid steps 2×mb across and 2×ma down, starting at the wall distances.
            While y <= y_max
                y_coord = origin_x + view_scale * row_spacing
                If y = 1 Then

                    x_coord = origin_y + view_scale * col_spacing

                    ' The distance from the left wall is labelled only when there are more than
                    ' two columns.
                    If y_max > 2 Then
                        num_str = col_spacing.ToString("0.0")
                        crVariousHeight = grph.MeasureString(num_str, numFont)
                        iHorz = CInt(col_spacing * view_scale - crVariousHeight.Width) / 2
                        iVert = crVariousHeight.Height / 2
                        grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), origin_y + iHorz, CInt(y_coord - iVert), p)
                    End If
                    num_str = row_spacing.ToString("0.0")
                    crVariousHeight = grph.MeasureString(num_str, numFont)
                    iHorz = CInt(row_spacing * view_scale - crVariousHeight.Width) / 2
                    iVert = crVariousHeight.Height / 2
                    grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), CInt(x_coord + iVert), origin_x + iHorz, p)
                Else
                    ' Moves two column pitches right, skipping the even column that the second
                    ' pass fills.
                    x_coord = x_coord + 2 * view_scale * mb

                End If
                While x <= x_max
                    If x <> 1 Then
                        y_coord = y_coord + 2 * view_scale * ma
                    End If
                    num_str = "*"
                    crVariousHeight = grph.MeasureString(num_str, numFont)
                    iHorz = CInt(row_spacing * view_scale - iHorz) / 2
                    iVert = iVert / 2
                    grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), CInt(x_coord), CInt(y_coord), p)

                    speaker_count = speaker_count + 1
                    x = x + 2
                End While
                y = y + 2
                x = 1
            End While
            ' The second pass draws positions where both indices are even, offset one mb and one
            ' ma from the first speaker, which fills the gaps like a checkerboard. Example: 4 rows
            ' by 3 columns give 2×2 odd positions plus 1×2 even ones, 6 speakers in all.
            x = 2
            y = 2
            While y <= y_max
                If y = 2 Then
                    ' First Speaker
                    x_coord = origin_y + view_scale * col_spacing + view_scale * mb
                Else
                    x_coord = x_coord + 2 * view_scale * mb
                End If
                While x <= x_max
                    If x = 2 Then
                        ' Restarts for each column because the outer loop only advances x_coord.
                        y_coord = origin_x + view_scale * row_spacing + view_scale * ma
                    Else
                        y_coord = y_coord + 2 * view_scale * ma
                    End If
                    num_str = "*"
                    crVariousHeight = grph.MeasureString(num_str, numFont)
                    iHorz = CInt(row_spacing * view_scale - iHorz) / 2
                    iVert = iVert / 2
                    grph.DrawString(num_str, numFont, New SolidBrush(Color.Black), CInt(x_coord), CInt(y_coord), p)

                    speaker_count = speaker_count + 1
                    x = x + 2
                End While
                y = y + 2
                x = 2
            End While
        End If
        ' Populate labels

        Label2.Top = offset + 15
        ' Caption and value labels move down with the plan, one 15-pixel line each, so a wider
        ' room pushes the table lower. Labels given the same offset share one line.
        lblspkrconntype.Top = offset + 15
        Label4.Top = offset + 30
        lbllayouttype.Top = offset + 30

        Label12.Top = offset + 30
        lblrowdistance.Top = offset + 30
        Label5.Top = offset + 45
        lblspacingselection.Top = offset + 45

        lblcolumndistance.Top = offset + 45
        Label13.Top = offset + 45
        Label6.Top = offset + 60
        lblroomlength.Top = offset + 60

        Label14.Top = offset + 60
        lblcolumnspacing.Top = offset + 60
        Label7.Top = offset + 75
        lblroomwidth.Top = offset + 75

        Label10.Top = offset + 75
        lblroomspacing.Top = offset + 75
        Label8.Top = offset + 90
        lblceilingheight.Top = offset + 90

        Label9.Top = offset + 90
        lbllisthgt.Top = offset + 90

        Label25.Top = offset + 105
        lblavgsplpink.Top = offset + 105

        Label15.Top = offset + 105
        lblnumspeakers.Top = offset + 105
        Label24.Top = offset + 120
        lblpksplpink.Top = offset + 120

        Label11.Top = offset + 120
        lblnumrows.Top = offset + 120
        Label21.Top = offset + 135
        lblavgsplmusic.Top = offset + 135

        Label19.Top = offset + 135
        lblnumcols.Top = offset + 135
        Label29.Top = offset + 150
        lblexplvlvar.Top = offset + 150
        Label27.Top = offset + 165
        lblrecamppwr.Top = offset + 165

        lblProjectname.Text = mProjectName
        lblProjectDate.Text = mProjectDate
        lblspkrconntype.Text = mspeaker
        lblroomlength.Text = mlength & sUnits
        lblroomwidth.Text = mwidth & sUnits
        lblceilingheight.Text = mheight
        lbllisthgt.Text = mlisn_hgt & sUnits
        lbllayouttype.Text = sLayout_type
        lblspacingselection.Text = sSpacingSelection
        lblexplvlvar.Text = sVariation
        ' Row and column counts come from the fitting rule above, and the speaker count comes from
        ' the drawing loops.
        lblnumspeakers.Text = CStr(speaker_count)
        lblnumrows.Text = row_w
        lblnumcols.Text = col_w
        ' With fewer than two speakers there is no pitch to report.
        If speaker_count < 2 Then
            lblroomspacing.Text = "N/A"
            lblcolumnspacing.Text = "N/A"
        Else
            ' The square layout reports ms in both directions; the staggered one reports ma and
            ' mb.
            If mLayout = 0 Or mN <= 4.5 Then
                lblroomspacing.Text = ms.ToString("0.0")
                lblcolumnspacing.Text = ms.ToString("0.0")
            Else
                lblroomspacing.Text = ma.ToString("0.0")
                lblcolumnspacing.Text = mb.ToString("0.0")
            End If
        End If
        lblrowdistance.Text = row_spacing.ToString("0.0")
        lblcolumndistance.Text = col_spacing.ToString("0.0")
        If GetRegistryEntry("UNITS") = "english" Then
            ' Level = sensitivity + 10·log10(power) − 20·log10(distance) + added SPL, where
            ' distance is ceiling height minus listener height. In english units that distance is
            ' first converted from feet to meters by 0.3048. Peak adds 6 dB and music/speech
            ' subtracts 4 dB. Metric example: 90 + 10 (10 W) − 9.54 (3 m) + 3 gives 93.5 average,
            ' 99.5 peak and 89.5 music.
            avg_spl_pink = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(0.3048 * (mheight - mlisn_hgt)) + madd_spl)
            lblavgsplpink.Text = avg_spl_pink.ToString("0.0")
            pk_spl_pink = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(0.3048 * (mheight - mlisn_hgt)) + madd_spl + 6)
            lblpksplpink.Text = pk_spl_pink.ToString("0.0")
            avg_spl_music = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(0.3048 * (mheight - mlisn_hgt)) + madd_spl - 4)
            lblavgsplmusic.Text = avg_spl_music.ToString("0.0")
        Else
            avg_spl_pink = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(mheight - mlisn_hgt) + madd_spl)
            lblavgsplpink.Text = avg_spl_pink.ToString("0.0")
            pk_spl_pink = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(mheight - mlisn_hgt) + madd_spl + 6)
            lblpksplpink.Text = pk_spl_pink.ToString("0.0")
            avg_spl_music = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(mheight - mlisn_hgt) + madd_spl - 4)
            lblavgsplmusic.Text = avg_spl_music.ToString("0.0")
        End If
        ' Multiplier 2 for power 40 or 70, otherwise 1.2. Example: 6 speakers at 70 need 840.0; 6
        ' at 10 need 72.0.
        If mPower = 40 Or mPower = 70 Then ' 70 volt speaker system
            pwr_required = 2 * speaker_count * mPower
            lblrecamppwr.Text = pwr_required.ToString("0.0")
        Else ' Low impedance speaker system
            pwr_required = 1.2 * speaker_count * mPower
            lblrecamppwr.Text = pwr_required.ToString("0.0")
        End If

    End Sub
    ''' <summary>
    ''' Every repaint of the form recomputes and redraws the whole plan and table.
    ''' </summary>
    Private Sub FrmNewDesign_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        PaintScreen(GetActiveWindow(), False)
    End Sub
    ''' <summary>
    ''' Declared WithEvents so the PrintPage handler below attaches to each new document assigned
    ''' here.
    ''' </summary>
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Kept between print runs; the next capture disposes the previous one first.
    ''' </summary>
    Private m_PrintBitmap As Bitmap

    ''' <summary>
    ''' Captures the form, builds a fresh document, and shows it in a modal preview. The preview
    ''' renders pages through PrintPage, which draws m_PrintBitmap, so the capture must come first.
    ''' </summary>
    Public Sub btnPrint_Click()

        Dim preview_window As PrintPreview

        ' Get a Form image, releasing the one from the last print.
        If m_PrintBitmap IsNot Nothing Then m_PrintBitmap.Dispose()
        m_PrintBitmap = GetFormImage()

        ' Make the PrintDocument.

        m_PrintDocument = New System.Drawing.Printing.PrintDocument

        Me.PrintDialog1.Document = m_PrintDocument
        preview_window = New PrintPreview
        preview_window.PrintPreviewControl1.Document = m_PrintDocument
        preview_window.ShowDialog()
        ' The preview is disposed as soon as its modal dialog closes.
        preview_window.Dispose()

    End Sub


    ''' <summary>
    ''' Copies the pixels shown in the client area into a new bitmap of the same size; the caller
    ''' owns the result.
    ''' </summary>
    Private Function GetFormImage() As Bitmap
        ' Get the Form's Graphics.
        Dim me_gr As Graphics = Me.CreateGraphics()

        ' Make a Bitmap the size of the form.
        Dim bm As New Bitmap( _
            Me.ClientSize.Width, Me.ClientSize.Height, me_gr)

        ' Make a Graphic from the Bitmap.
        Dim gr As Graphics = Graphics.FromImage(bm)

        ' Get the Graphics' device context.
        Dim bm_hDC As IntPtr = gr.GetHdc

        ' Get the Form's device context.
        Dim frm_hDC As IntPtr = me_gr.GetHdc
        ' Both device contexts stay locked between GetHdc and ReleaseHdc and are released before
        ' their Graphics objects are disposed.
        BitBlt(bm_hDC, 0, 0, _
            Me.ClientSize.Width, Me.ClientSize.Height, _
            frm_hDC, 0, 0, SRCCOPY)

        ' Release the Form's device context.

        me_gr.ReleaseHdc(frm_hDC)

        ' Release the Graphics' device context.
        gr.ReleaseHdc(bm_hDC)
        me_gr.Dispose()
        gr.Dispose()

        ' Return the result.
        Return bm
    End Function


    ''' <summary>
    ''' The standard GDI raster operation that copies source pixels unchanged.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020

    ''' <summary>
    ''' Copies a block of pixels from one device context to another; used only by GetFormImage.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("gdi32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> Private Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    End Function

    ' Render the Bitmap on the document page.
    Private Sub m_PrintDocument_PrintPage( _
        ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
        Handles m_PrintDocument.PrintPage

        ' Position the Bitmap on the page.
        Dim x As Integer = e.MarginBounds.X + _
            (e.MarginBounds.Width - m_PrintBitmap.Width) \ 2
        ' Centres the bitmap within the margins using integer division. Example: a 650-wide margin
        ' box and a 600-wide bitmap put x at the left margin plus 25. A bitmap larger than the
        ' margins gets a negative offset and extends past them.
        Dim y As Integer = e.MarginBounds.Y + _
            (e.MarginBounds.Height - m_PrintBitmap.Height) \ 2

        ' Draw the Bitmap on the page.
        e.Graphics.DrawImage(m_PrintBitmap, x, y)

        ' End the page.
        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' The menu item uses the same capture-and-preview path as the print button.
    ''' </summary>
    Private Sub MnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuPrint.Click
        btnPrint_Click()
    End Sub

    Private Sub MnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuSave.Click
        Dim sline As String

        SaveFileDialog1.Filter = "Distributed System Design Files (*.evdaza)|*.evdaza"
        ' The suggested file name is the project name with spaces turned into underscores.
        SaveFileDialog1.FileName = Replace(mProjectName, " ", "_") & ".evdaza"

        If SaveFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' Writes, in order, name, date, length, width, height, speaker, layout, square and
            ' hex, separated by tabs with no line ending.
            sline = mProjectName & vbTab
            sline = sline & mProjectDate & vbTab
            sline = sline & mlength.ToString & vbTab
            sline = sline & mwidth.ToString & vbTab
            sline = sline & mheight.ToString & vbTab
            sline = sline & mspeaker & vbTab
            sline = sline & mLayout & vbTab
            sline = sline & mSquare.ToString & vbTab
            sline = sline & mHex.ToString
            ' FileMode.Create replaces any existing file of that name.
            Dim oWriter As New System.IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)
            Dim oEncoder As New System.Text.UTF8Encoding

            ' UTF-8 may take more than one byte for a character, so the encoder sizes the buffer;
            ' accented letters are kept.
            Dim oBytes(oEncoder.GetByteCount(sline) - 1) As Byte

            'Write the data in Bytes array into the stream using different text encoding.
            oEncoder.GetBytes(sline, 0, sline.Length, oBytes, 0)
            ' Finally closes the stream even when the write throws.
            Try
                oWriter.Write(oBytes, 0, oBytes.Length)
            Finally
                oWriter.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reports OK to a caller that opened the form with ShowDialog before closing it.
    ''' </summary>
    Private Sub MnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuClose.Click
        DialogResult = System.Windows.Forms.DialogResult.OK

        Close()
    End Sub
	
	Private Sub FrmNewDesign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
