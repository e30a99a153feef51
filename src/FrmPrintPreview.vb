''' <summary>
''' Collects a speaker-layout design through write-only properties, then on load hands the same
''' values to a PrintPreview window and makes itself fully transparent. The preview window is bound
''' to a PrintDocument created here. That document is held in a WithEvents field, so its PrintPage
''' event is handled by this form. The handler works out speaker rows, columns and wall distances
''' from the room size and spacing, draws the room plan with markers and dimension labels, and
''' prints a summary with SPL and amplifier power figures. Square grids use one spacing in both
''' directions; the other layout uses two spacings and an offset checkerboard, and the menu can save
''' core values as a tab-separated UTF-8 file.
''' </summary>
Public Class FrmPrintPreview

    ''' <summary>
    ''' Every new instance is added to FormsCollection.Forms right after the designer controls are
    ''' built.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        FormsCollection.Forms.Add(Me)

    End Sub

    ''' <summary>
    ''' Layout selector: 0 forces the square-grid branch in PrintPage, any other value gives the
    ''' staggered branch unless N is 4.5 or less. Starts at -1 until a caller sets it.
    ''' </summary>
    Private mLayout As Integer = -1
    ''' <summary>
    ''' mSquare and mHex are only copied to the preview window and written by the save menu;
    ''' PrintPage does not read them.
    ''' </summary>
    Private mSquare As Integer = -1
    Private mHex As Integer = -1
    Private mlength As Double
    Private mwidth As Double
    Private mheight As Double
    Private mspeaker As String
    Private mAlpha As Double
    Private mPower As Double
    Private msensitivity As Double
    ''' <summary>
    ''' ms is the spacing used in both directions for the square grid; ma (across the width) and mb
    ''' (along the length) replace it for the staggered layout.
    ''' </summary>
    Private ms As Double
    Private mN As Double
    Private ma As Double
    Private mb As Double
    ''' <summary>
    ''' Added to every SPL figure. PrintPage sets it to 0 through add_spl when only one speaker
    ''' position results, and that zero stays for any later render of this form.
    ''' </summary>
    Private madd_spl As Double
    Private sLayout_type As String
    Private sSpacingSelection As String
    Private sVariation As String
    Private mProjectName As String
    Private mProjectDate As String
    ''' <summary>
    ''' Kept as a string, starting from Globals.LH; the SPL formulas subtract it from the ceiling
    ''' height through implicit conversion.
    ''' </summary>
    Private mlisn_hgt As String = Globals.LH
    ''' <summary>
    ''' Captured once from the current culture; used to spell numeric constants and to split
    ''' quotients into integer and fractional parts.
    ''' </summary>
    Private sDecSep As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
    Private bCloseme As Boolean = False
    ''' <summary>
    ''' Pixels per room unit, recomputed in PrintPage from max_width and the room length.
    ''' </summary>
    Private view_scale As Integer
    Private max_width As Integer = 500
    ''' <summary>
    ''' origin_x is the page Y of the room rectangle's top edge and origin_y is its page X left
    ''' edge, so the names run opposite to the page axes.
    ''' </summary>
    Private origin_x As Integer = 90
    Private origin_y As Integer = 100
    ''' <summary>
    ''' x_max and y_max are the drawing loop bounds, copied from the computed row and column counts.
    ''' </summary>
    Private x_max As Double
    Private y_max As Double
    Private x_coord As Double
    Private y_coord As Double
    ''' <summary>
    ''' Class-level 1-based loop indices: x steps across the width (rows) and y along the length
    ''' (columns).
    ''' </summary>
    Private x As Integer
    Private y As Integer
    Private speaker_count As Integer
    Private buffer As String
    Private szLabel As String
    Private szUnits As String
    ''' <summary>
    ''' Captions for the text summary; each printed line is a caption, an optional unit suffix,
    ''' ColonSpace, then the value.
    ''' </summary>
    Private ColonSpace As String = ":  "
    Private outstr_project_name As String = "Project Name"
    Private outstr_sdate As String = "Printout Date"
    Private outstr_speaker_type As String = "Type of Speaker/Connection"
    Private outstr_length As String = "Room Length"
    Private outstr_swidth As String = "Room Width"
    Private outstr_sheight As String = "Ceiling Height"
    Private outstr_lisn_height As String = "Listener Height"
    Private outstr_layout_type As String = "Layout Type"
    Private outstr_spacing_selection As String = "Spacing Selection"
    Private outstr_variation As String = "Expected Level Variation (dB)"
    Private outstr_number As String = "Number of Speakers"
    Private outstr_rows As String = "Number of Rows"
    Private outstr_columns As String = "Number of Columns"
    Private outstr_row_spacing As String = "Row Spacing"
    Private outstr_col_spacing As String = "Column Spacing"
    Private outstr_side_dist As String = "Row Distance from Each Side Wall"
    Private outstr_end_dist As String = "Column Distance from Each End Wall"
    Private outstr_power As String = "Recommended Amplifier Power (watts)"
    Private outstr_avg_spl As String = "Maximum Continuous Average SPL (Pink Noise, dB)"
    Private outstr_peak_spl As String = "Maximum Continuous Peak SPL (Pink Noise, dB)"
    Private outstr_avg_musicspeech As String = "Maximum Continuous Average SPL (music speech, dB)"

    ''' <summary>
    ''' These setters only store values with no checks. Load copies them into the preview window
    ''' once, so they must be set before the form is shown.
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
    ''' Declared without a type, so it takes an Object and the assignment converts it into the
    ''' String field.
    ''' </summary>
    Public WriteOnly Property lisn_hgt()
        Set(ByVal Value)
            mlisn_hgt = Value
        End Set
    End Property

    Private Sub PaintScreen(ByVal myhWnd As IntPtr, ByVal bprint As Boolean)

    End Sub

    Private Sub FrmPrintPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        PaintScreen(Me.Handle, False)
    End Sub

    ''' <summary>
    ''' WithEvents ties m_PrintDocument_PrintPage to whichever document is currently in this field;
    ''' assigning a new document moves the handler to it.
    ''' </summary>
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument
    ' bitblt constant
    Private Const SRCCOPY As Integer = &HCC0020
    ' Holds the screen bitmap for printing
    Private m_PrintBitmap As Bitmap

    ''' <summary>
    ''' Win32 block transfer between device contexts, used by GetFormImage with SRCCOPY for a
    ''' straight pixel copy.
    ''' </summary>
    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

    ''' <summary>
    ''' Each call creates a fresh PrintDocument, points PrintDialog1 and a new PrintPreview window
    ''' at it, copies every design value into that window and shows it as an MDI child of whichever
    ''' form is active at that moment. The page itself is rendered by m_PrintDocument_PrintPage on
    ''' this form.
    ''' </summary>
    Public Sub btnPrint_Click()

        m_PrintDocument = New System.Drawing.Printing.PrintDocument

        ' Configure our PrintDialog instance.

        PrintDialog1.Document = m_PrintDocument

        Dim preview_window As New PrintPreview()
        preview_window.PrintPreviewControl1.Document = m_PrintDocument
        preview_window.MdiParent = System.Windows.Forms.Form.ActiveForm

        preview_window.newLayout = mLayout
        preview_window.Square = mSquare
        preview_window.Hex = mHex

        preview_window.length = mlength
        preview_window.Newwidth = mwidth
        preview_window.Newheight = mheight
        preview_window.speaker = mspeaker
        preview_window.Alpha = mAlpha
        preview_window.Power = mPower
        preview_window.sensitivity = msensitivity
        preview_window.s = ms
        preview_window.N = mN
        preview_window.a = ma
        preview_window.b = mb
        preview_window.add_spl = madd_spl
        preview_window.Layout_type = sLayout_type
        preview_window.SpacingSelection = sSpacingSelection
        preview_window.Variation = sVariation
        preview_window.lisn_hgt = mlisn_hgt
        preview_window.ProjectName = mProjectName
        preview_window.ProjectDate = mProjectDate
        ' The preview window's title bar shows the project name.
        preview_window.Text = mProjectName
        preview_window.Show()

    End Sub

    ''' <summary>
    ''' Copies the form's current client area into a new bitmap of the same size. One Graphics wraps
    ''' the screen surface and one wraps the bitmap, each exposes a device context, and BitBlt
    ''' copies the pixels across. The caller owns the returned bitmap.
    ''' </summary>
    Private Function GetFormImage() As Bitmap
        Dim l_Graphics As Graphics

        Dim g_ As Graphics
        Dim g_Bitmap As Bitmap

        l_Graphics = CreateGraphics()

        g_Bitmap = New Bitmap(ClientSize.Width, ClientSize.Height, l_Graphics)

        g_ = Graphics.FromImage(g_Bitmap)

        Dim g_Dc As IntPtr = g_.GetHdc()
        Dim l_Dc As IntPtr = l_Graphics.GetHdc()

        BitBlt(g_Dc, 0, 0, ClientSize.Width, ClientSize.Height, l_Dc, 0, 0, SRCCOPY)

        ' GetHdc locks each Graphics until ReleaseHdc, so both contexts are released before the
        ' bitmap is handed back.
        l_Graphics.ReleaseHdc(l_Dc)
        g_.ReleaseHdc(g_Dc)

        Return g_Bitmap
    End Function


    ''' <summary>
    ''' Lays out one page from the stored design. It first works out how many speakers fit each way
    ''' and their wall distances, then scales the room to the page and draws walls, header, markers
    ''' and dimension labels. Last it computes SPL and amplifier power for the text summary.
    ''' speaker_count, x, y and view_scale are reset here, so repeated renders give the same page,
    ''' except that madd_spl may already be zero.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim units_str As String
        ' If UNITS is neither english nor metric, units_str stays Nothing, the labels get no unit
        ' suffix, and the metric SPL formula is used.
        If GetRegistryEntry("UNITS") = "english" Then units_str = " (feet)"
        If GetRegistryEntry("UNITS") = "metric" Then units_str = " (meters)"

        ' Spelled with the culture's decimal separator so that CDbl reads them as 4.5, 1.6, 0.6,
        ' 1.6 and 0.6 in any locale.
        Dim square_grid_max_count As Object = CDbl("4" & sDecSep & "5")
        Dim len_side_wall_condition As Object = CDbl("1" & sDecSep & "6")
        Dim side_mod As Object = CDbl("0" & sDecSep & "6")
        Dim len_end_wall_condition As Object = CDbl("1" & sDecSep & "6")
        Dim end_mod As Object = CDbl("0" & sDecSep & "6")

        Dim hor_coverage As Double
        ' Multiplies the height difference inside the logarithm in the english branch of the SPL
        ' formulas.
        Dim units_conversion As Object = CDbl("0" & sDecSep & "3048")

        Dim norm As Object
        ' Speaker strings in this list give a power factor of 2.0 and any other string gives 1.2.
        ' The match is exact, so any change in spelling or spacing falls through to 1.2. The
        ' factor is not used when the power is 40 or 70.
        If mspeaker = "Control 42C -- 8 ohms direct" Or mspeaker = "Control 47HC -- 8 ohms direct" Or mspeaker = "Control 47LP -- 8 ohms direct" Or mspeaker = "Control 47C/T -- 8 ohms direct" Or mspeaker = "Control 227C, 6.5"" coax -- 8 ohms direct" Or mspeaker = "Control 226C/T, 6.5"" coax -- 8 ohms direct" Or mspeaker = "Control 328C, 8"" coax -- 8 ohms direct" Or mspeaker = "Control 322C, 12"" coax -- 8 ohms direct" Or mspeaker = "Control 321C, 12"" coax -- 8 ohms direct" Or mspeaker = "Control 25AV, 5.25"" 2-way -- 8 ohms direct" Or mspeaker = "Control 28, 8"" 2-way -- 8 ohms direct" Or mspeaker = "Control 25, 5.25"" 2-way -- 8 ohms direct" Or mspeaker = "Control 23, 3.5"" 2-way -- 8 ohms direct" Or mspeaker = "Control 26C, 6.5"" 2-way -- 16 ohms direct" Or mspeaker = "Control 24C, 4"" 2-way -- 16 ohms direct" Or mspeaker = "Control 24C Micro, 4.5"" 2-way -- 8 ohms direct" Then norm = CDbl("2" & sDecSep & "0") Else norm = CDbl("1" & sDecSep & "2")

        ' Both formats round to one decimal place.
        Dim disp As String = "#0.0"
        Dim disp0 As String = "0.0"

        'variables for tick label center value position
        Dim valcnt_width As Integer
        Dim valcnt_width_remainder As Integer
        Dim valcnt_string As String
        Dim valcnt_string_split_array() As String
        Dim valcnt_string_split_right As Double
        Dim valcnt_string_split_left As Double
        Dim valcnt_length_split_right As Double
        Dim valcnt_length_split_left As Double

        'speaker counts and distances from the walls
        Dim x_count As Integer
        Dim y_count As Integer
        Dim x_dist As Double
        Dim y_dist As Double

        ' special cases for square layou and hex layout
        If (mLayout = 0) Or (mN <= square_grid_max_count) Then

            ' The quotient is how many spacings fit across the width. Up to 1.6, one centred row
            ' is used. Otherwise a fraction up to 0.6 keeps the integer count and shares one
            ' spacing plus the fraction between both walls; a larger fraction adds a row and
            ' shares only the fraction. E.g. width 20, ms 6: 3.333 gives 3 rows and x_dist
            ' (1.333/2)*6 = 4, and 4+6+6+4 = 20.
            hor_coverage = mwidth / ms
            ' end wall checking begin
            If hor_coverage <= len_side_wall_condition Then
                'only one row in width dimension of room
                x_count = 1
                x_dist = mwidth / 2
            Else
                ' The split works on the culture-formatted string. A whole quotient such as 18/6 =
                ' 3 has no separator, so the fraction is 0, giving 3 rows with x_dist ms/2 = 3
                ' (3+6+6+3 = 18).
                valcnt_string_split_array = Split(hor_coverage.ToString, sDecSep)
                If valcnt_string_split_array.Length > 0 Then
                    If valcnt_string_split_array.Length > 1 Then
                        valcnt_string_split_right = CDbl(sDecSep & valcnt_string_split_array(1)) 'right side of decimal point
                    Else
                        valcnt_string_split_right = 0
                    End If
                    valcnt_string_split_left = CType(valcnt_string_split_array(0), Double) 'left side of decimal point
                End If

                If valcnt_string_split_right <= side_mod Then
                    x_count = valcnt_string_split_left
                    x_dist = ((1 + valcnt_string_split_right) / 2) * ms
                Else
                    ' E.g. width 22, ms 6 gives 3.667. The fraction exceeds 0.6, so there are 4
                    ' rows with x_dist (0.667/2)*6 = 2, and 2+6*3+2 = 22.
                    x_count = valcnt_string_split_left + 1
                    x_dist = (valcnt_string_split_right / 2) * ms
                End If
            End If

            'Find out how many speakers in the length
            'The length is always parallel to the front wall in these views
            'so logic to find out how many speakers is length is
            'always on the length variable and either ms or mb
            hor_coverage = mlength / ms
            ' side wall checking begin
            If hor_coverage <= len_end_wall_condition Then
                'only one row in length dimension of room
                y_count = 1
                y_dist = mlength / 2
            Else
                valcnt_string_split_array = Split(hor_coverage.ToString, sDecSep)
                If valcnt_string_split_array.Length > 0 Then
                    If valcnt_string_split_array.Length > 1 Then
                        valcnt_length_split_right = CDbl(sDecSep & valcnt_string_split_array(1)) 'right side of decimal point
                    Else
                        valcnt_length_split_right = 0
                    End If
                    valcnt_length_split_left = CType(valcnt_string_split_array(0), Integer) 'left side of decimal point
                End If
                If valcnt_length_split_right <= end_mod Then
                    y_count = valcnt_length_split_left
                    y_dist = ((1 + valcnt_length_split_right) / 2) * ms
                Else
                    y_count = valcnt_length_split_left + 1
                    y_dist = (valcnt_length_split_right / 2) * ms
                End If
            End If

        Else

            ' Staggered layout: the width is divided by ma and the length by mb with the same
            ' thresholds. The counts here are index ranges, and only positions whose two indices
            ' share parity get a speaker below.
            hor_coverage = mwidth / ma
            ' end wall checking begin
            If hor_coverage <= len_side_wall_condition Then
                'only one row in width dimension of room
                x_count = 1
                x_dist = mwidth / 2
            Else
                valcnt_string_split_array = Split(hor_coverage.ToString, sDecSep)
                If valcnt_string_split_array.Length > 0 Then
                    If valcnt_string_split_array.Length > 1 Then
                        valcnt_string_split_right = CDbl(sDecSep & valcnt_string_split_array(1)) 'right side of decimal point
                    Else
                        valcnt_string_split_right = 0
                    End If
                    valcnt_string_split_left = CType(valcnt_string_split_array(0), Integer) 'left side of decimal point
                End If
                If valcnt_string_split_right <= side_mod Then
                    x_count = valcnt_string_split_left
                    x_dist = ((1 + valcnt_string_split_right) / 2) * ma
                Else
                    x_count = valcnt_string_split_left + 1
                    x_dist = (valcnt_string_split_right / 2) * ma
                End If
            End If

            'Find out how many speakers in the length
            'The length is always parallel to the front wall in these views
            'so logic to find out how many speakers is length is
            'always on the length variable and either ms or mb
            hor_coverage = mlength / mb
            ' side wall checking begin
            If hor_coverage <= len_end_wall_condition Then
                'only one row in length dimension of room
                y_count = 1
                y_dist = mlength / 2
            Else
                valcnt_string_split_array = Split(hor_coverage.ToString, sDecSep)
                If valcnt_string_split_array.Length > 0 Then
                    If valcnt_string_split_array.Length > 1 Then
                        valcnt_length_split_right = CDbl(sDecSep & valcnt_string_split_array(1)) 'right side of decimal point
                    Else
                        valcnt_length_split_right = 0
                    End If
                    valcnt_length_split_left = CType(valcnt_string_split_array(0), Integer) 'left side of decimal point
                End If
                If valcnt_length_split_right <= end_mod Then
                    y_count = valcnt_length_split_left
                    y_dist = ((1 + valcnt_length_split_right) / 2) * mb
                Else
                    y_count = valcnt_length_split_left + 1
                    y_dist = (valcnt_length_split_right / 2) * mb
                End If

            End If

        End If

        ' A single position means a single speaker, so the extra SPL term is dropped. This writes
        ' through the property into madd_spl and stays zero for later renders.
        If x_count * y_count = 1 Then Me.add_spl = 0

        ' Next we draw the room, it will reside on the upper left corner of the page

        ' setup variables for drawing the speakers in the room
        Dim draw_x As Double
        Dim draw_y As Double
        speaker_count = 0
        x_max = x_count
        y_max = y_count

        ' setup variable for drawing room
        view_scale = max_width / mlength

        ' Setup pen properties, room graphic
        Dim draw_pen As New System.Drawing.Pen(Drawing.Color.Blue, 2)
        Dim drawpath As New System.Drawing.Drawing2D.GraphicsPath()
        Dim points(3) As Point

        ' draw the pen room
        Dim h As Double
        Dim v As Double
        ' h and v end up as the scaled length and width: v = -90 - (-90 - scale*width) =
        ' scale*width and h = (100 + scale*length) - 100 = scale*length. The length therefore runs
        ' across the page and the width runs down it.
        h = origin_y
        v = 0 - origin_x
        draw_x = 0 - origin_x - (view_scale * mwidth)
        draw_y = origin_y + (view_scale * mlength)
        v = v - draw_x
        h = draw_y - h

        'position of the room rectangle
        Dim room_rect As New Rectangle(origin_y, origin_x, h, v)

        Dim my_region As New System.Drawing.Region(drawpath)
        Dim printFont As New System.Drawing.Font("Arial", 10)
        Dim printFont2 As New System.Drawing.Font("Arial", 12, FontStyle.Bold)

        Dim formatstring As New StringFormat
        Dim formatstring2 As New StringFormat
        Dim formatstring3 As New StringFormat
        formatstring2.LineAlignment = StringAlignment.Near
        formatstring2.Alignment = StringAlignment.Near
        formatstring.LineAlignment = StringAlignment.Center
        formatstring.Alignment = StringAlignment.Center
        ' Vertical text flow for the two end-wall labels.
        formatstring3.FormatFlags = StringFormatFlags.DirectionVertical

        ' The path holds only the room rectangle, which is filled light grey as the floor of the
        ' plan.
        drawpath.StartFigure()
        drawpath.AddRectangle(room_rect)
        my_region = New Region(drawpath)
        e.Graphics.FillRegion(New SolidBrush(Color.WhiteSmoke), my_region)

        Dim length_statement_x As Integer

        'this conditional makes the output look a little bit better for smaller rooms
        'instead of having the side wall dimension in the center for small rooms, it's 
        'less confusing to stick it in the upper left hand corner of the room diagram
        If mlength < 100 Then
            formatstring.Alignment = StringAlignment.Near
            length_statement_x = origin_y
        Else
            length_statement_x = ((h / 2) + 50)
        End If

        ' The top side-wall label sits at y 80, just above the rectangle's top edge at 90. The
        ' second copy goes 10 px below the bottom edge, and the end-wall labels run vertically at
        ' x 80 and at the right edge.
        Dim length_statement_y As Integer = 80
        Dim width_statement_x As Integer = 80
        Dim width_statement_y As Integer = v / 2
        Dim length_statement_x2 As Integer
        If mlength < 100 Then length_statement_x2 = 50 Else length_statement_x2 = ((h / 2) + 50)
        ' length_statement_y2 also serves as the base line for the whole text summary below the
        ' plan.
        Dim length_statement_y2 As Integer = origin_x + v + 10
        Dim width_statement_x2 As Integer = origin_y + h
        Dim width_statement_y2 As Integer = v / 2

        e.Graphics.DrawString("Side Wall " & mlength & " " & units_str, printFont, New SolidBrush(Color.Black), length_statement_x, length_statement_y, formatstring)
        e.Graphics.DrawString("End wall " & mwidth & " " & units_str, printFont, New SolidBrush(Color.Black), width_statement_x, width_statement_y, formatstring3)
        e.Graphics.DrawString("Side Wall " & mlength & " " & units_str, printFont, New SolidBrush(Color.Black), length_statement_x2, length_statement_y2, formatstring)
        e.Graphics.DrawString("End wall " & mwidth & " " & units_str, printFont, New SolidBrush(Color.Black), width_statement_x2, width_statement_y2, formatstring3)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
        ' The picture box image goes above the room at (30, 15), scaled to 50 by 51 pixels.
        e.Graphics.DrawImage(Me.PictureBox1.Image, 30, length_statement_y - 65, 50, 51)

        ' write header in the top coener of the page

        ' Write the header with the title and project name

        e.Graphics.DrawString("DRADETIA Professional Distributed System Design", printFont2, New SolidBrush(Color.Black), 250, length_statement_y - 70, formatstring2)
        ' Project name and date lines sit at y 30 and 50, above the side-wall label.
        e.Graphics.DrawString("Project Name: " & mProjectName, printFont, New SolidBrush(Color.Black), 90, length_statement_y - 50, formatstring2)
        e.Graphics.DrawString("Project Date: " & mProjectDate, printFont, New SolidBrush(Color.Black), 90, length_statement_y - 30, formatstring2)

        Dim sizStringSize As SizeF
        ' Class fields reused as loop indices; each drawing pass must reset them before it starts.
        x = 1
        y = 1
        Dim coverageFont As New System.Drawing.Font("Arial", 10)
        Dim layoutFont As New System.Drawing.Font("Arial", 10, FontStyle.Bold)

        ' draw speakers based on the layout selection
        ' square layout
        If (mLayout = 0) Or (mN <= square_grid_max_count) Then
            ' The outer loop steps along the length (y up to y_count) and the inner loop steps
            ' across the width (x up to x_count), so speaker_count ends at x_count * y_count.
            ' Marker (x, y) sits y_dist + (y-1)*ms across and x_dist + (x-1)*ms down from the room
            ' corner, in scaled units.
            Do While y <= y_max

                ' Page axes are swapped relative to the names. x_coord runs across the page along
                ' the room length and starts from y_dist. y_coord runs down the page across the
                ' width and starts from x_dist. origin_x and origin_y match the room rectangle's
                ' top-left corner.
                y_coord = origin_x + view_scale * x_dist

                'if the vertical dimension eq one then draw the speaker in the middle
                'of the room vertical

                ' draws the the center vertical coverage
                If y = 1 Then
                    x_coord = origin_y + view_scale * y_dist
                    valcnt_string = y_dist.ToString(disp)
                    sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                    ' The offset is half of what is left when the label width is taken from the
                    ' scaled distance; e.g. a 40 px distance and a 20 px label give 10.
                    valcnt_width_remainder = CInt((y_dist * view_scale) - sizStringSize.Width) / 2
                    valcnt_width = sizStringSize.Height / 2
                    e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), (origin_y + valcnt_width_remainder), CInt(y_coord - valcnt_width), formatstring)

                    If y_max > 1 Then 'draws the the center horitzontal coverage if there's more than one on the vertical, otherwise no need to clutter up the drawing
                        valcnt_string = ms.ToString(disp)
                        sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                        valcnt_width_remainder = CInt((ms * view_scale) - sizStringSize.Width) / 2
                        valcnt_width = sizStringSize.Height / 2
                        e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), CInt(x_coord + valcnt_width_remainder), CInt(y_coord - valcnt_width), formatstring)
                    End If
                    ' The row-spacing label is drawn beside the first marker and moved down the
                    ' page by the same kind of offset.
                    If x_max > 1 Then 'draws the the center horitzontal coverage if there's more than one on the vertical, otherwise no need to clutter up the drawing
                        valcnt_string = ms.ToString(disp)
                        sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                        valcnt_width_remainder = CInt((ms * view_scale) - sizStringSize.Width) / 2
                        valcnt_width = sizStringSize.Height / 2
                        e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), CInt(x_coord + valcnt_width), CInt(y_coord + valcnt_width_remainder), formatstring)
                    End If

                    valcnt_string = x_dist.ToString(disp)
                    sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                    valcnt_width_remainder = CInt((x_dist * view_scale) - sizStringSize.Width) / 2
                    valcnt_width = sizStringSize.Height / 2
                    e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), CInt(x_coord + valcnt_width), (origin_x + valcnt_width_remainder), formatstring)

                Else
                    ' Each later column moves one scaled spacing to the right; y_coord is reset
                    ' above for every column.
                    x_coord = x_coord + (view_scale * ms)
                End If
                ' above code draws the centerline dimensions in the center of the coverage and then draws the dimensions from the sidewall

                Do While x <= x_max
                    ' The first row sits at x_dist from the side wall, and each further row is one
                    ' scaled ms lower.
                    If x <> 1 Then
                        y_coord = y_coord + view_scale * ms
                    End If

                    ' draws the subsequent speaker dimensions after the first has been drawn

                    valcnt_string = "*"

                    sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                    valcnt_width_remainder = CInt((x_dist * view_scale) - valcnt_width_remainder) / 2
                    valcnt_width = valcnt_width / 2
                    ' Each speaker is a '*' drawn with formatstring. It is centred on its position
                    ' unless the small-room alignment change above applies.
                    e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), CInt(x_coord), CInt(y_coord), formatstring)
                    speaker_count = speaker_count + 1

                    ' increment x dim in every speaker selection
                    x = x + 1
                Loop

                ' increment y dim every speaker selection
                y = y + 1
                ' Resetting the row index makes the next column start again at the top row.
                x = 1
            Loop
        Else
            ' The first pass places speakers at odd indices only (1, 3, 5, ...) in both
            ' directions, stepping two spacings between markers: 2*ma down and 2*mb across.
            Do While y <= y_max

                y_coord = origin_x + view_scale * x_dist

                'if the vertical dimension eq one then draw the speaker in the middle
                'of the room vertical

                ' draws the the center vertical coverage
                If y = 1 Then
                    x_coord = origin_y + view_scale * y_dist

                    ' The end-wall distance label appears only with more than two columns; the
                    ' side-wall distance label always appears.
                    If y_max > 2 Then 'draws the the center horitzontal coverage if there's more than one on the vertical, otherwise no need to clutter up the drawing
                        valcnt_string = y_dist.ToString(disp0)
                        sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                        valcnt_width_remainder = CInt((y_dist * view_scale) - sizStringSize.Width) / 2
                        valcnt_width = sizStringSize.Height / 2
                        e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), (origin_y + valcnt_width_remainder), CInt(y_coord - valcnt_width), formatstring)
                    End If

                    valcnt_string = x_dist.ToString(disp0)

                    sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                    valcnt_width_remainder = CInt((x_dist * view_scale) - sizStringSize.Width) / 2
                    valcnt_width = sizStringSize.Height / 2
                    e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), CInt(x_coord + valcnt_width), (origin_x + valcnt_width_remainder), formatstring)
                Else
                    x_coord = x_coord + 2 * view_scale * mb
                End If
                ' above code draws the centerline dimensions in the center of the coverage and then draws the dimensions from the sidewall

                Do While x <= x_max
                    If x <> 1 Then
                        y_coord = y_coord + 2 * view_scale * ma
                    End If

                    ' draws the subsequent speaker dimensions after the first has been drawn

                    valcnt_string = "*"

                    sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                    valcnt_width_remainder = CInt((x_dist * view_scale) - valcnt_width_remainder) / 2
                    valcnt_width = valcnt_width / 2
                    e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), CInt(x_coord), CInt(y_coord), formatstring)

                    speaker_count = speaker_count + 1

                    ' increment x dim in every speaker selection
                    x = x + 2
                Loop

                ' increment y dim every speaker selection
                y = y + 2
                x = 1
            Loop

            ' The second pass fills even indices, starting one ma and one mb in from the first
            ' marker. Every marker then lies at x_dist + (x-1)*ma and y_dist + (y-1)*mb with x and
            ' y of the same parity. E.g. x_count = y_count = 3 draws (1,1), (1,3), (3,1), (3,3),
            ' then (2,2): 5 speakers, not 9.
            x = 2
            y = 2
            Do While y <= y_max
                If y = 2 Then
                    x_coord = origin_y + view_scale * y_dist + view_scale * mb
                Else
                    x_coord = x_coord + 2 * view_scale * mb
                End If

                Do While x <= x_max
                    If x = 2 Then
                        y_coord = origin_x + view_scale * x_dist + view_scale * ma
                    Else
                        y_coord = y_coord + 2 * view_scale * ma
                    End If

                    ' draws the subsequent speaker dimensions after the first has been drawn

                    valcnt_string = "*"

                    sizStringSize = e.Graphics.MeasureString(valcnt_string, coverageFont)
                    valcnt_width_remainder = CInt((x_dist * view_scale) - valcnt_width_remainder) / 2
                    valcnt_width = valcnt_width / 2
                    e.Graphics.DrawString(valcnt_string, coverageFont, New SolidBrush(Color.Black), CInt(x_coord), CInt(y_coord), formatstring)

                    speaker_count = speaker_count + 1

                    ' increment x dim in every speaker selection
                    x = x + 2
                Loop

                y = y + 2
                x = 2
            Loop
        End If

        'these variables show up on the print preview
        Dim avg_spl As Double
        Dim add_spl_peak As Double
        Dim add_spl_mus_speech As Double

        Dim Power_setting_floor As Double
        If GetRegistryEntry("UNITS") = "english" Then

            ' Average SPL = sensitivity + 10*log10(power) - 20*log10(distance) + add_spl, where
            ' distance is ceiling height minus listener height; peak adds 6 dB and music/speech
            ' takes off 4 dB. E.g. metric, sensitivity 89, power 10, distance 2, add_spl 3: 89 +
            ' 10 - 6.02 + 3 = 95.98, printed 96.0; peak 102.0; music/speech 92.0.
            avg_spl = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10((units_conversion * (mheight - mlisn_hgt))) + madd_spl)
            add_spl_peak = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10((units_conversion * (mheight - mlisn_hgt))) + madd_spl + 6)
            add_spl_mus_speech = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10((units_conversion * (mheight - mlisn_hgt))) + madd_spl - 4)

        Else

            ' If the listener height equals the ceiling height, Log10(0) is negative infinity and
            ' the level becomes infinite; a listener height above the ceiling gives NaN.
            avg_spl = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(mheight - mlisn_hgt) + madd_spl)
            add_spl_peak = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(mheight - mlisn_hgt) + madd_spl + 6)
            add_spl_mus_speech = msensitivity + (10 * System.Math.Log10(mPower) - 20 * System.Math.Log10(mheight - mlisn_hgt) + madd_spl - 4)

        End If

        ' Amplifier power is speaker_count times per-speaker power times a factor: 2 when the
        ' power is 40 or 70, otherwise norm. E.g. 5 speakers at 10 W with norm 1.2 gives 60.0. In
        ' the staggered layout speaker_count is the checkerboard count from the drawing passes.
        If mPower = 40 Or mPower = 70 Then Power_setting_floor = (2 * speaker_count * mPower) Else Power_setting_floor = norm * speaker_count * mPower

        ' Prep for printing the final text under the room image
        ' this includes project name, speaker type, layout type, spacing selection
        ' length, room width, ceiling distance, listener height, orientation

        Dim row_spacing As String
        Dim col_spacing As String
        ' With fewer than two speakers there is no spacing to show. Square layouts repeat ms;
        ' staggered layouts show ma for rows and mb for columns.
        If speaker_count < 2 Then
            row_spacing = "N/A"
            col_spacing = "N/A"
        ElseIf (mLayout = 0) Or (mN <= square_grid_max_count) Then
            row_spacing = ms.ToString(disp0)
            col_spacing = ms.ToString(disp0)
        Else
            row_spacing = ma.ToString(disp0)
            col_spacing = mb.ToString(disp0)
        End If

        Dim bufferstring As String
        ' Summary lines start 30 px below the lower side-wall label and step down 20 px. Items at
        ' x 300 share a line with the item at x 50, or stand alone as row spacing does.
        bufferstring = outstr_speaker_type & ColonSpace & mspeaker
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 30, formatstring2)

        bufferstring = outstr_layout_type & ColonSpace & sLayout_type
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 50, formatstring2)

        bufferstring = outstr_spacing_selection & ColonSpace & sSpacingSelection
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 70, formatstring2)

        bufferstring = outstr_length & units_str & ColonSpace & mlength
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 90, formatstring2)

        bufferstring = outstr_swidth & units_str & ColonSpace & mwidth
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 110, formatstring2)

        bufferstring = outstr_sheight & units_str & ColonSpace & mheight
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 130, formatstring2)

        bufferstring = outstr_lisn_height & units_str & ColonSpace & mlisn_hgt
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 150, formatstring2)

        bufferstring = outstr_row_spacing & units_str & ColonSpace & row_spacing
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 300, length_statement_y2 + 170, formatstring2)

        ' final count printing information
        bufferstring = outstr_number & ColonSpace & speaker_count
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 190, formatstring2)

        bufferstring = outstr_col_spacing & units_str & ColonSpace & col_spacing
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 300, length_statement_y2 + 190, formatstring2)

        ' Rows counts positions across the width (x_count) and columns counts positions along the
        ' length (y_count). In the staggered layout these are index ranges, not speakers per line.
        bufferstring = outstr_rows & ColonSpace & x_count
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 210, formatstring2)

        bufferstring = outstr_side_dist & units_str & ColonSpace & x_dist.ToString(disp0)
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 300, length_statement_y2 + 210, formatstring2)

        bufferstring = outstr_columns & ColonSpace & y_count
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 230, formatstring2)

        bufferstring = outstr_end_dist & units_str & ColonSpace & y_dist.ToString(disp0)
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 300, length_statement_y2 + 230, formatstring2)

        ' The SPL block starts after a 20 px gap below the column distances.
        bufferstring = outstr_avg_spl & ColonSpace & avg_spl.ToString(disp0)
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 270, formatstring2)

        bufferstring = outstr_peak_spl & ColonSpace & add_spl_peak.ToString(disp0)
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 290, formatstring2)

        bufferstring = outstr_avg_musicspeech & ColonSpace & add_spl_mus_speech.ToString(disp0)
        ' The music/speech figure is measured and drawn in bold.
        sizStringSize = e.Graphics.MeasureString(bufferstring, layoutFont)
        e.Graphics.DrawString(bufferstring, layoutFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 310, formatstring2)

        bufferstring = outstr_variation & ColonSpace & sVariation
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 350, formatstring2)

        bufferstring = outstr_power & ColonSpace & Power_setting_floor.ToString(disp0)
        sizStringSize = e.Graphics.MeasureString(bufferstring, coverageFont)
        e.Graphics.DrawString(bufferstring, coverageFont, New SolidBrush(Color.Black), 50, length_statement_y2 + 370, formatstring2)

        ' Everything fits on one page, so printing ends after this handler.
        e.HasMorePages = False
        bCloseme = True

    End Sub

    ''' <summary>
    ''' Opens another preview window through the same path as Load, which replaces m_PrintDocument
    ''' and moves the PrintPage handler to the new document.
    ''' </summary>
    Private Sub MnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPrint.Click
        btnPrint_Click()
    End Sub

    Private Sub MnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSave.Click

        ' The default name is the project name with spaces turned into underscores, e.g. 'Main
        ' Hall' becomes 'Main_Hall.evdaza'.
        SaveFileDialog1.Filter = "Distributed System Design Files (*.evdaza)|*.evdaza"
        SaveFileDialog1.FileName = Replace(mProjectName, " ", "_") & ".evdaza"

        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim outstring As String

            ' Nine tab-separated fields in this order: name, date, length, width, height, speaker,
            ' layout, square, hex, with no trailing tab or newline. Numbers are formatted in the
            ' current culture, so the decimal separator follows the locale.
            outstring = mProjectName & vbTab
            outstring = outstring & mProjectDate & vbTab
            outstring = outstring & mlength.ToString() & vbTab
            outstring = outstring & mwidth.ToString() & vbTab
            outstring = outstring & mheight.ToString() & vbTab
            outstring = outstring & mspeaker & vbTab
            outstring = outstring & mLayout & vbTab
            outstring = outstring & mSquare.ToString() & vbTab
            outstring = outstring & mHex.ToString()

            ' create the file
            Dim myfilestream As New IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)

            ' create UTF-8 encoder
            Dim myencoder As New System.Text.UTF8Encoding

            ' create array to hold bytes
            Dim myarray(myencoder.GetByteCount(outstring) - 1) As Byte

            ' load bytes into array
            myencoder.GetBytes(outstring, 0, outstring.Length, myarray, 0)

            ' write bytes
            Try
                myfilestream.Write(myarray, 0, myarray.Length)
            Finally
                ' The stream is closed even if Write throws.
                myfilestream.Close()
            End Try
        End If
    End Sub


    Private Sub MnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuClose.Click
        ' Reports OK to a caller that opened the form as a dialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FrmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The preview opens as soon as the form loads, then this form is made fully transparent so
        ' only the preview window is visible. The form stays open and keeps handling PrintPage for
        ' the document.
        btnPrint_Click()
        Me.Opacity = 0
    End Sub

    Private Sub FrmPrintPreview_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub FrmPrintPreview_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
    End Sub

End Class
