' A Windows Forms control that draws a calendar either as a whole year, with twelve month rows by
' 31 day columns, or as one month in a seven-column week grid; the cbb_show combo box switches
' between them. Cells come from a YearTable that SetYear sets to the chosen year, or to a year and
' month. SetDateText and SetDateColor then give each cell its label and fill, and OnPaint places
' and draws them. Fill colours come from the weekday flags and, when a DataSet, form and relation
' are set, from the child rows of the current parent row, whose type column marks special days.
' Clicking a cell outlines it through SetCurrentDate and raises CellClick, and changing Year
' reapplies everything and raises YearChange.
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Public Class YCControl
	Inherits Control
#Region " Variables "

	''' <summary>
	''' Margins in pixels around the drawn area. The layout functions add them to find where the
	''' header, the month column and the cell table start.
	''' </summary>
	Private LEFT_MARGIN As Integer = 4
	Private RIGHT_MARGIN As Integer = 16
	Private TOP_MARGIN As Integer = 2
	Private BOTTOM_MARGIN As Integer = 4

	''' <summary>
	''' CONTROL_AREA_HEIGHT is the height reserved above the header row. CELL_SPACING is the gap
	''' between cells: 2 in the year view and 0 in the month view, set by cbb_show.
	''' </summary>
	Private CONTROL_AREA_HEIGHT As Integer = 30
	Private ELEMENT_MARGIN As Integer = 4
	Private MONTH_COLUMN_WIDTH As Integer = 40
	Private TABLE_HEADER_HEIGHT As Integer = 10
	Private CELL_SPACING As Integer = 2

	Private _yearTable As YearTable

	''' <summary>
	''' The shown year. Passing 0 to Year means today's year. MaxYear defaults to Integer.MaxValue,
	''' so on a new control only MinYear bounds the year.
	''' </summary>
	Private _year As Integer = DateTime.Now.Year
	Private _minyear As Integer = 0
	Private _maxyear As Integer = Integer.MaxValue

	''' <summary>
	''' View mode: "Y" is the year grid and "M" is the month grid. Cell size, cell text and outline
	''' width all branch on it.
	''' </summary>
	Private m_show As String = "Y"
	Private month_arr(11) As String
	''' <summary>
	''' Outline colour and width of the last highlighted cell, kept so SetCurrentDate can restore
	''' them before it outlines another cell. m_olddate starts as the default Date (year 1). It is
	''' kept even when the chosen day has no cell in the current view.
	''' </summary>
	Private m_oldcolor As Color
	Private m_olddc As DayCell = Nothing
	Private m_oldlinewidth As Integer
	Private m_oldsize As Integer = 0
	Private m_olddate As Date = Nothing

	''' <summary>
	''' Weekdays to fill with WeekendColor. Changing a flag recolours nothing until SetDateColor
	''' runs again.
	''' </summary>
	Private m_bol_sun As Boolean = False
	Private m_bol_mon As Boolean = False
	Private m_bol_tue As Boolean = False
	Private m_bol_wed As Boolean = False
	Private m_bol_thu As Boolean = False
	Private m_bol_fri As Boolean = False
	Private m_bol_sat As Boolean = False


	''' <summary>
	''' Font for the cells, recreated by control width on every year-view paint. The month view
	''' reuses whatever the last year-view paint left, which may be Nothing.
	''' </summary>
	Private m_dcfont As Font

	Dim m_WeekendColor As Color = Color.Silver
	Dim m_weekendExtraColor As Color = Color.Black
	Dim m_CustomizeColor As Color = Color.AliceBlue
	Dim day_arr(6) As String
	''' <summary>
	''' Weekday labels for the year view, indexed by DayOfWeek with Sunday as 0. They are used
	''' whatever the current culture is.
	''' </summary>
	Dim daythai_arr() As String = {"อา.", "จ.", "อ.", "พ.", "พฤ.", "ศ.", "ส."}

	Dim m_TextColor As Color = Color.Black


	''' <summary>
	''' Scratch values shared by DrawControl and DrawCalendar: the table origin, the cell size, the
	''' date being placed and the loop counters.
	''' </summary>
	Dim x0, y0, cw, ch As Integer
	Dim dt As Date
	Dim cx, cy As Integer
	Dim g_mfontCl As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
	Dim g_brushCl As New SolidBrush(Color.IndianRed)
	Dim g_mfontCo As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
	Dim g_brushCo As New SolidBrush(Color.IndianRed)


    ''' <summary>
    ''' Binding settings read by SetDateColor: the DataSet, the parent table name, the child
    ''' relation name and the remark, date and type column names. dra holds the child rows from the
    ''' last lookup.
    ''' </summary>
    Dim mCurdc As DayCell
    Dim mDs As DataSet

    Dim mDt, mDrl As String
	Dim mRemark, mDate, mType As String
	Dim mForm As Form = Nothing
	Dim dra() As DataRow

	<DllImport("gdi32.dll", EntryPoint:="BitBlt", CharSet:=CharSet.Auto, SetLastError:=True)> _
	Private Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
	End Function


#End Region

	''' <summary>
	''' Raised after Year changes, carrying the year now held in DateTimePicker1.
	''' </summary>
	Public Event YearChange(ByVal sender As Object, ByVal e As YearChangedEventArgs)

	''' <summary>
	''' Raised by SetCurrentDate, with the selected DayCell as sender and no event arguments.
	''' </summary>
	Public Event CellClick(ByVal sender As Object, ByVal e As System.EventArgs)

#Region " Construction and Load "

	Public Sub New()
		MyBase.new()

		' The table must exist before InitializeComponent and YCControl_Load run, because setting
		' the combo indexes there runs handlers that call SetYear and SetDateColor on it.
		_yearTable = New YearTable(Today.Year)

		' สำหรับ Windows Form Designer
		InitializeComponent()


		' All painting happens in OnPaint into a back buffer. ResizeRedraw repaints on every
		' resize, which is needed because cell sizes are derived from the control size.
		SetStyle(ControlStyles.AllPaintingInWmPaint, True)
		SetStyle(ControlStyles.DoubleBuffer, True)
		SetStyle(ControlStyles.UserPaint, True)
		SetStyle(ControlStyles.ResizeRedraw, True)

		YCControl_Load()


	End Sub


#End Region


#Region " Properties "

	<Category("App_Data"), Description("ชื่อ Form ปัจจุบัน"), DefaultValue(GetType(String), ""), _
			Browsable(True), Bindable(True)> _
		Public Property Form() As Form
		Get
			Return mForm
		End Get
		Set(ByVal Value As Form)
			mForm = Value
		End Set
	End Property

	<Category("App_Data"), Description("ชื่อ DataRelation"), DefaultValue(GetType(String), ""), _
		   Browsable(True), Bindable(True)> _
  Public Property DataRelation() As String
		Get
			Return mDrl
		End Get
		Set(ByVal Value As String)
			mDrl = Value
		End Set
	End Property

	<Category("App_Data"), Description("ชื่อ column ที่เก็บประเภทวันหยุด"), DefaultValue(GetType(String), ""), _
		 Browsable(True), Bindable(True)> _
	Public Property TypeMember() As String
		Get
			Return mType
		End Get

		Set(ByVal Value As String)
			mType = Value
		End Set
	End Property

	<Category("App_Data"), Description("ชื่อ column ที่เก็บหมายเหตุวันหยุด"), DefaultValue(GetType(String), ""), _
	 Browsable(True), Bindable(True)> _
	Public Property RemarkMember() As String
		Get
			Return mRemark
		End Get
		Set(ByVal Value As String)
			mRemark = Value
		End Set
	End Property

	<Category("App_Data"), Description("ชื่อ column ที่เก็บวันที่ (วันหยุด)"), DefaultValue(GetType(String), ""), _
	   Browsable(True), Bindable(True)> _
  Public Property DateMember() As String
		Get
			Return mDate
		End Get
		Set(ByVal Value As String)
			mDate = Value
		End Set
	End Property
	<Category("App_Data"), Description("ชื่อ Table หลัก"), DefaultValue(GetType(String), ""), _
	Browsable(True), Bindable(True)> _
 Public Property DataMember() As String
		Get
			Return mDt
		End Get
		Set(ByVal Value As String)
			mDt = Value
		End Set
	End Property

	<Category("App_Data"), Description("ชื่อ DataSet"), DefaultValue(GetType(String), ""), _
	  Browsable(True), Bindable(True)> _
Public Property DataSource() As DataSet
		Get
			Return mDs
		End Get
		Set(ByVal Value As DataSet)
			mDs = Value
		End Set
	End Property

	<Category("App_Appearance"), Browsable(True), Description("สี วันหยุดปกติ เช่น เสาร์,อาทิตย์"), DefaultValue(GetType(Color), "Color.Black"), Bindable(True)> _
	Public Property WeekendColor() As Color
		Get
			Return m_WeekendColor
		End Get
		Set(ByVal Value As Color)
			m_WeekendColor = Value
			SetDateColor()
		End Set
	End Property
	<Category("App_Appearance"), Browsable(True), Description("สี วันหยุดพิเศษ"), DefaultValue(GetType(Color), "Color.Black"), Bindable(True)> _
	Public Property weekendExtraColor() As Color
		Get
			Return m_weekendExtraColor
		End Get
		Set(ByVal Value As Color)
			m_weekendExtraColor = Value
			SetDateColor()
		End Set
	End Property
	<Category("App_Appearance"), Browsable(True), Description("สี วันหยุดกำหนดเอง"), DefaultValue(GetType(Color), "Color.Black"), Bindable(True)> _
	Public Property CustomizeColor() As Color
		Get
			Return m_CustomizeColor
		End Get
		Set(ByVal Value As Color)
			m_CustomizeColor = Value
			SetDateColor()
		End Set
	End Property
	<Category("App_Appearance"), Description("สีตัวอักษร"), DefaultValue(GetType(Color), "Color.Black"), Bindable(True), Browsable(True)> _
	Public Overridable Property TextColor() As Color
		Get
			Return m_TextColor
		End Get
		Set(ByVal Value As Color)
			m_TextColor = Value
			SetDateText()
		End Set
	End Property

	''' <summary>
	''' Setting 0 picks today's year. A year outside MinYear..MaxYear shows a message box and leaves
	''' everything unchanged.
	''' </summary>
	Public Property Year() As Integer
		Get
			Return _year
		End Get
		Set(ByVal value As Integer)

			If value = 0 Then
				_year = Today.Year
			Else
				If value < _minyear Then
					MsgBox("Year is less than MinYear") : Exit Property
				End If

				If value > _maxyear Then
					MsgBox("Year is larger than MaxYear") : Exit Property
				End If

				_year = value
			End If

			' Assigning the picker can raise its ValueChanged, whose handler sets Year again with
			' the same year. Once the table is set to the year, text and colours are reapplied.
			' The remembered date is outlined again if it falls in this year, which also raises
			' CellClick.
			DateTimePicker1.Value = New Date(_year, 1, 1)
			SetYear()
			SetDateText()
			SetDateColor()

			If m_olddate.Year = _year Then
				SetCurrentDate(m_olddate)
			End If

			RaiseEvent YearChange(Me, New YearChangedEventArgs(DateTimePicker1.Value.Year))

			Me.Invalidate()

		End Set
	End Property

	''' <summary>
	''' 0 means there is no upper bound.
	''' </summary>
	Public Property MaxYear() As Integer
		Get
			Return _maxyear
		End Get
		Set(ByVal value As Integer)
			If value = 0 Then
				_maxyear = Integer.MaxValue
			Else
				_maxyear = value
			End If
		End Set
	End Property

	Public Property MinYear() As Integer
		Get
			Return _minyear
		End Get
		Set(ByVal value As Integer)
			_minyear = value
		End Set
	End Property

	Public ReadOnly Property YearTable() As YearTable
		Get
			Return _yearTable
		End Get
	End Property
	Public Property bol_sun() As Boolean
		Get
			Return m_bol_sun
		End Get
		Set(ByVal Value As Boolean)
			m_bol_sun = Value
		End Set
	End Property
	Public Property bol_mon() As Boolean
		Get
			Return m_bol_mon
		End Get
		Set(ByVal Value As Boolean)
			m_bol_mon = Value
		End Set
	End Property
	Public Property bol_tue() As Boolean
		Get
			Return m_bol_tue
		End Get
		Set(ByVal Value As Boolean)
			m_bol_tue = Value
		End Set
	End Property
	Public Property bol_wed() As Boolean
		Get
			Return m_bol_wed
		End Get
		Set(ByVal Value As Boolean)
			m_bol_wed = Value
		End Set
	End Property
	Public Property bol_thu() As Boolean
		Get
			Return m_bol_thu
		End Get
		Set(ByVal Value As Boolean)
			m_bol_thu = Value
		End Set
	End Property
	Public Property bol_fri() As Boolean
		Get
			Return m_bol_fri
		End Get
		Set(ByVal Value As Boolean)
			m_bol_fri = Value
		End Set
	End Property
	Public Property bol_sat() As Boolean
		Get
			Return m_bol_sat
		End Get
		Set(ByVal Value As Boolean)
			m_bol_sat = Value
		End Set
	End Property

#End Region

#Region " Layout Calculation "

	''' <summary>
	''' With the default margins the table starts at x = 4 + 40 + 4 = 48, and TableOffset_Y gives y
	''' = 2 + 30 + 4 + 4 + 10 = 50. Its width and height are what the control leaves after these
	''' offsets and the right and bottom margins.
	''' </summary>
	Private Function TableOffset_X() As Integer
		Return LEFT_MARGIN + MONTH_COLUMN_WIDTH + ELEMENT_MARGIN
	End Function

	Private Function TableOffset_Y() As Integer
		Return TOP_MARGIN + CONTROL_AREA_HEIGHT + _
		 ELEMENT_MARGIN + ELEMENT_MARGIN + _
		 TABLE_HEADER_HEIGHT
	End Function

	Private Function TableWidth() As Integer
		Return Me.Width - TableOffset_X() - RIGHT_MARGIN
	End Function

	Private Function TableHeight() As Integer
		Return Me.Height - TableOffset_Y() - BOTTOM_MARGIN
	End Function

	''' <summary>
	''' The year view divides the width into 31 day columns and the month view into 7. For a
	''' 700-pixel-wide control the table is 700 - 48 - 16 = 636 wide, so year cells are
	''' CInt(20.5...) = 21 and month cells CInt(90.9...) = 91, because CInt rounds to the nearest
	''' integer.
	''' </summary>
	Private Function CellWidth() As Integer
		If m_show = "Y" Then Return CInt(TableWidth() / 31) Else Return CInt(TableWidth() / 7)

	End Function

	''' <summary>
	''' The year view has 12 month rows and the month view 6 week rows. Six rows fit any month: a
	''' 31-day month starting on a Saturday ends at position 6 + 30 = 36, which is row 5.
	''' </summary>
	Private Function CellHeight() As Integer
		If m_show = "Y" Then Return CInt(TableHeight() / 12) Else Return CInt(TableHeight() / 6)
	End Function

	Private Function TableHeaderOffset_Y() As Integer
		Return TOP_MARGIN + CONTROL_AREA_HEIGHT
	End Function

	Private Function MonthColumnOffset_X() As Integer
		Return LEFT_MARGIN + CELL_SPACING
	End Function

#End Region

#Region " DataSource "
	'For Databinding
	Sub SetDataBinding(ByVal ds As DataSet, ByVal dt As String, ByVal Form As Form)
		' Stores the same fields that the DataSource, DataMember and Form properties use.
		' DataRelation and the column names must still be set before SetDateColor can mark special
		' days.
		Try

			mDs = ds
			mDt = dt
			mForm = Form

		Catch ex As Exception
		Finally
			ds = Nothing
			dt = Nothing
			Form = Nothing
		End Try
	End Sub

	''' <summary>
	''' Sets every cell's fill in two passes. First each cell is reset to Normal with no remark,
	''' then filled WeekendColor if its weekday flag is on, otherwise white. Then, if a DataSet is
	''' set, the parent row at the current position of the form's BindingContext for mDs and mDt is
	''' taken, and its child rows through mDrl that fall in the shown year mark their cells.
	''' </summary>
	Sub SetDateColor()
		Dim i As Integer
		Dim dc As DayCell
		Dim d As DayOfWeek

		For i = 0 To _yearTable.Count - 1
			dc = _yearTable.GetCell(i)
			d = dc.CellDate.DayOfWeek
			dc.IsFilled = Tiger.StopDateType.Normal
			dc.Remark = ""

			If m_bol_sun And d = DayOfWeek.Sunday Then
				dc.FillColor = m_WeekendColor
			ElseIf m_bol_mon AndAlso d = DayOfWeek.Monday Then
				dc.FillColor = m_WeekendColor
			ElseIf m_bol_tue AndAlso d = DayOfWeek.Tuesday Then
				dc.FillColor = m_WeekendColor
			ElseIf m_bol_wed AndAlso d = DayOfWeek.Wednesday Then
				dc.FillColor = m_WeekendColor
			ElseIf m_bol_thu AndAlso d = DayOfWeek.Thursday Then
				dc.FillColor = m_WeekendColor
			ElseIf m_bol_fri AndAlso d = DayOfWeek.Friday Then
				dc.FillColor = m_WeekendColor
			ElseIf m_bol_sat AndAlso d = DayOfWeek.Saturday Then
				dc.FillColor = m_WeekendColor
			Else
				dc.FillColor = Color.White
			End If
		Next
		If Not mDs Is Nothing Then
			Try

				' A negative position means there is no current parent row, so only the weekday
				' colours remain. Any exception in the lookup, such as when no form is set, is
				' caught and leaves the colours from the first pass.
				i = mForm.BindingContext(mDs, mDt).Position
				If i >= 0 Then

					dra = mDs.Tables(mDt).Rows(i).GetChildRows(mDrl)
					For Each dr As DataRow In dra
						If _year = CDate(dr(mDate)).Year Then
							' In the month view a date outside the shown month has no cell and is
							' skipped.
							dc = _yearTable.GetCell(dr(mDate))
							If dc Is Nothing Then Continue For

							If Not IsDBNull(dr(mRemark)) Then dc.Remark = CStr(dr(mRemark))
							' The type column is cast to a byte and stored as the cell's
							' StopDateType. Only WeekendExtra and Customize change the fill; other
							' types keep the first-pass colour.
							dc.IsFilled = CByte(dr(mType))
							If dc.IsFilled = StopDateType.WeekendExtra Then
								dc.FillColor = m_weekendExtraColor
							ElseIf dc.IsFilled = StopDateType.Customize Then
								dc.FillColor = m_CustomizeColor
							End If

						End If
					Next
				End If
			Catch ex As Exception
			Finally

			End Try
		End If

		' Refresh repaints immediately instead of waiting for the next paint as Invalidate does.
		Me.Refresh()
	End Sub

	Sub SetDateText()
		Dim d As Date
		Dim i As Integer
		Dim dc As DayCell
		' The year view labels each cell with its weekday abbreviation, since the day number is
		' already in the column header.
		If m_show = "Y" Then
			For i = 0 To _yearTable.Count - 1
				dc = _yearTable.GetCell(i)
				dc.Text = daythai_arr(CInt(dc.CellDate.DayOfWeek))
				dc.TextColor = m_TextColor
			Next
		Else
			' d starts as the default Date, whose Day is 1, and advances one day per cell. Cells
			' are therefore numbered 1, 2, 3 in table order, which matches each cell's day when
			' the cells are the month's days in order.
			For i = 0 To _yearTable.Count - 1
				dc = _yearTable.GetCell(i)
				dc.Text = d.Day
				dc.TextColor = m_TextColor
				d = d.AddDays(1)
			Next
		End If
	End Sub

#End Region

#Region " Draw "

	''' <summary>
	''' In the year view the cell font grows in steps with the width, from 8 points below 700 pixels
	''' to 12.5 points at 950 and over, and the previous font is disposed first. The month view
	''' skips this and passes the last font chosen.
	''' </summary>
	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		If m_show = "Y" Then
			If m_dcfont IsNot Nothing Then m_dcfont.Dispose()
			If Me.Width < 700 Then
				m_dcfont = New Font("Microsoft Sans Serif", 8)
			ElseIf Me.Width < 750 Then
				m_dcfont = New Font("Microsoft Sans Serif", 8.5)
			ElseIf Me.Width < 800 Then
				m_dcfont = New Font("Microsoft Sans Serif", 10)
			ElseIf Me.Width < 850 Then
				m_dcfont = New Font("Microsoft Sans Serif", 11)
			ElseIf Me.Width < 900 Then
				m_dcfont = New Font("Microsoft Sans Serif", 11.5)
			ElseIf Me.Width < 950 Then
				m_dcfont = New Font("Microsoft Sans Serif", 12)
			Else
				m_dcfont = New Font("Microsoft Sans Serif", 12.5)
			End If
			DrawControl(e.Graphics, m_dcfont)

		Else
			DrawCalendar(e.Graphics, m_dcfont)
		End If
	End Sub

	''' <summary>
	''' Year view: day numbers 1 to 31 across the top, month names down the left, and each cell at
	''' the column of its day and the row of its month. The positions set here are the ones
	''' HitTest uses for clicks.
	''' </summary>
	Private Sub DrawControl(ByVal g As Graphics, ByVal font As Font)
		x0 = TableOffset_X()
		y0 = TableOffset_Y()
		cw = CellWidth()
		ch = CellHeight()
		If cw <= CELL_SPACING OrElse ch <= CELL_SPACING Then Exit Sub

		' Header row: the day numbers 1 to 31, one per column.
		For cx = 0 To 30
			g.DrawString(CStr(cx + 1), g_mfontCl, g_brushCl, x0 + cx * cw, TableHeaderOffset_Y())
		Next
		For cy = 0 To 11
			g.DrawString(month_arr(cy), g_mfontCo, g_brushCo, MonthColumnOffset_X(), y0 + cy * ch)
		Next

		For Each dc As DayCell In _yearTable
			dt = dc.CellDate
			' For 15 March with cw = 21 and ch = 30, the cell sits at x = 48 + 14 * 21 = 342 and y
			' = 50 + 2 * 30 = 110. Width and height are reduced by CELL_SPACING so neighbouring
			' cells leave a gap.
			dc.X = x0 + (dt.Day - 1) * cw
			dc.Y = y0 + (dt.Month - 1) * ch
			dc.Width = cw - CELL_SPACING
			dc.Height = ch - CELL_SPACING
			dc.Font = font
			dc.Draw(g)
		Next
	End Sub

	''' <summary>
	''' Month view: weekday names across the top, Sunday first, and the days of the month in seven
	''' columns, the first day under its own weekday, up to six rows.
	''' </summary>
	Private Sub DrawCalendar(ByVal g As Graphics, ByVal font As Font)
		x0 = TableOffset_X()
		y0 = TableOffset_Y()
		cw = CellWidth()
		ch = CellHeight()
		' With Count = 0 the GetCell(0) call below has no cell to return, so an empty table draws
		' nothing.
		If cw <= CELL_SPACING OrElse ch <= CELL_SPACING OrElse _yearTable.Count = 0 Then Exit Sub

		For cx = 0 To 6
			g.DrawString(day_arr(cx), g_mfontCl, g_brushCl, New RectangleF(x0 + cx * cw, TableHeaderOffset_Y(), cw, 18))
		Next
		' The first cell's date names the month shown in the left column.
		dt = _yearTable.GetCell(0).CellDate
		g.DrawString(month_arr(dt.Month - 1), g_mfontCo, g_brushCo, MonthColumnOffset_X(), y0)

		' first is the weekday of the month's first day, with Sunday as 0. If the first falls on a
		' Wednesday, day 10 has pos = 3 + 9 = 12, which is column 12 Mod 7 = 5 and row 12 \ 7 = 1.
		Dim first As Integer = CInt(dt.DayOfWeek)
		For Each dc As DayCell In _yearTable
			Dim pos As Integer = first + dc.CellDate.Day - 1
			dc.X = x0 + (pos Mod 7) * cw
			dc.Y = y0 + (pos \ 7) * ch
			dc.Width = cw - CELL_SPACING
			dc.Height = ch - CELL_SPACING
			' Before any year-view paint there is no chosen font, so the cell keeps its own.
			If font IsNot Nothing Then dc.Font = font
			dc.DrawMonth(g)
		Next
	End Sub

#End Region


#Region " Calendar Click & Selection "

	''' <summary>
	''' Only left clicks select. Each cell whose HitTest contains the point, using the positions
	''' from the last paint, is passed to SetCurrentDate.
	''' </summary>
	Private Sub YearCalendar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
		If e.Button <> MouseButtons.Left Then Exit Sub


		Dim dc As DayCell
		For Each dc In _yearTable
			If dc.HitTest(New Point(e.X, e.Y)) Then
				SetCurrentDate(dc.CellDate)
			End If
		Next
	End Sub

#End Region

#Region " Interface "


	''' <summary>
	''' Choosing a date in the picker switches to its year through the Year setter, so the MinYear
	''' and MaxYear checks apply.
	''' </summary>
	Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
		Year = DateTimePicker1.Value.Year
	End Sub

#End Region

	''' <summary>
	''' Fills day_arr and month_arr from the current culture and gives the full month names to
	''' cbb_month. It then shortens month_arr for drawing: Thai abbreviations under th-TH, otherwise
	''' the first three letters. Setting both combo indexes to 0 starts the control in the year view
	''' with the first month selected.
	''' </summary>
	Private Sub YCControl_Load()

		Dim i As Integer

		For i = 0 To 6
			day_arr(i) = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetDayName(CType(i, System.DayOfWeek))
		Next
		For i = 0 To 11
			month_arr(i) = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(i + 1)
		Next
		cbb_month.Items.AddRange(month_arr)

		If Globalization.CultureInfo.CurrentCulture.Name = "th-TH" Then

			Dim m_arr() As String = {"ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", _
			 "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค."}
            System.Array.Copy(m_arr, month_arr, m_arr.Length)
		Else
			For i = 0 To 11
				If month_arr(i).Length > 3 Then
					month_arr(i) = month_arr(i).Substring(0, 3)
				End If
			Next
		End If

		cbb_month.SelectedIndex() = 0
		cbb_show.SelectedIndex() = 0
	End Sub

	''' <summary>
	''' Outlines the cell for d after restoring the colour and width of the previously outlined
	''' cell. The date is remembered even when the view has no cell for it, so a later month or year
	''' change can outline it. The outline is 3 pixels in the year view and 6 in the month view.
	''' Passing hasEvent False lets view changes re-outline a cell without raising CellClick.
	''' </summary>
	Public Sub SetCurrentDate(ByVal d As Date, Optional ByVal hasEvent As Boolean = True)
		mCurdc = Me.YearTable.GetCell(d)
		m_olddate = d
		If m_olddc IsNot Nothing Then
			m_olddc.LineWidth = m_oldlinewidth
			m_olddc.LineColor = m_oldcolor
		End If
		' A day of another month in the month view has no cell; it is outlined once its month is shown.
		If mCurdc Is Nothing Then Me.Invalidate() : Exit Sub
		m_olddc = mCurdc
		m_oldcolor = mCurdc.LineColor
		m_oldlinewidth = CInt(mCurdc.LineWidth)

		mCurdc.LineColor = Color.DarkSlateBlue

		If m_show = "Y" Then
			mCurdc.LineWidth = 3
		Else
			mCurdc.LineWidth = 6
		End If

		Me.Invalidate()
		If hasEvent Then
			RaiseEvent CellClick(mCurdc, Nothing)
		End If
	End Sub


	''' <summary>
	''' Reads six hex digits as red, green and blue pairs; for example, "FF8000" gives 255, 128, 0.
	''' Strings shorter than six characters make Substring throw.
	''' </summary>
	Private Function stringToColor(ByVal paramValue As String) As Color
		Dim iR, iB, iG As Integer
		iR = Int32.Parse(paramValue.Substring(0, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
		iG = Int32.Parse(paramValue.Substring(2, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
		iB = Int32.Parse(paramValue.Substring(4, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
		Return Color.FromArgb(iR, iG, iB)

	End Function

	''' <summary>
	''' Index 0 is the year view, where the month combo is disabled; the month view uses no cell
	''' spacing. Once the table is set for the view, text, colours and the remembered date's outline
	''' are reapplied in that order.
	''' </summary>
	Private Sub cbb_show_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbb_show.SelectedIndexChanged
		If cbb_show.SelectedIndex = 0 Then

			cbb_month.Enabled = False
			m_show = "Y"

			CELL_SPACING = 2
		Else

			cbb_month.Enabled = True
			m_show = "M"

			CELL_SPACING = 0
		End If

		SetYear()
		SetDateText()
		SetDateColor()
		SetCurrentDate(m_olddate, False)
		Me.Invalidate()
	End Sub

	''' <summary>
	''' Month 0 asks the table for the whole year. The month view passes the combo index plus one,
	''' which is 1 to 12.
	''' </summary>
	Private Sub SetYear()
		If m_show = "Y" Then
			_yearTable.SetYear(_year, 0)
		Else
			_yearTable.SetYear(_year, cbb_month.SelectedIndex + 1)
		End If
	End Sub

	''' <summary>
	''' Runs the same steps as a view switch, for the newly chosen month.
	''' </summary>
	Private Sub cbb_month_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbb_month.SelectedIndexChanged
		SetYear()
		SetDateText()
		SetDateColor()
		SetCurrentDate(m_olddate, False)
		Me.Invalidate()


	End Sub
    ''' <summary>
    ''' Snapshot of the control's on-screen pixels, set by BuildFormImage.
    ''' </summary>
    Protected memImage As Bitmap
    Public Property BitMapImage() As Bitmap
        Get
            Return memImage
        End Get
        Set(ByVal Value As Bitmap)
            memImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates a bitmap the size of the control and copies the control's screen pixels into it with
    ''' BitBlt between the two device contexts. Each HDC is released before its Graphics is
    ''' disposed, and the bitmap is replaced on every call.
    ''' </summary>
    Public Sub BuildFormImage()
        'Get a graphics object from the control
        Dim frmGraphics As Graphics = CreateGraphics()
        ' Create image.
        memImage = New Bitmap(Size.Width, Size.Height, frmGraphics)
        ' Create graphics object for the image.
        Dim memGraphics As Graphics = Graphics.FromImage(memImage)

        ' Get device contexts
        Dim frmDC As IntPtr = frmGraphics.GetHdc

        Dim memDC As IntPtr = memGraphics.GetHdc

        ' Copy the pixels
        BitBlt(memDC, 0, 0, ClientRectangle.Width, ClientRectangle.Height, frmDC, 0, 0, &HCC0020)

        ' Release device context 
        frmGraphics.ReleaseHdc(frmDC)

        memGraphics.ReleaseHdc(memDC)
        memGraphics.Dispose()
        frmGraphics.Dispose()
    End Sub

End Class
