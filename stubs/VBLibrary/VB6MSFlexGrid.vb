' Stand-in for VBLibrary.VB6MSFlexGrid (VB6 migration runtime): VB6's MSFlexGrid, a painted grid whose cell model (Rows/Cols, fixed rows and columns, current cell Row/Col, Text, TextMatrix, widths in twips, per-cell format) works with or without a window.
Imports System.ComponentModel
Imports VBLibrary.MSFlexGridLib

Namespace VBLibrary

    Public Class VB6MSFlexGrid
        Inherits VB6Control
        Implements ISupportInitialize

        ''' <summary>
        ''' The scale is fixed at 15 twips per pixel, whatever the display DPI, unlike VB6, which
        ''' takes it from Screen.TwipsPerPixelX and Screen.TwipsPerPixelY. Twip values read back
        ''' through ColWidth, Height, Width and Top therefore do not follow the screen scale.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15
        Private Const DefaultColWidth As Integer = 960

        Private Class CellFormat
            Public Alignment As Integer = -1
            Public ForeColor As Color = Color.Empty
            Public BackColor As Color = Color.Empty
            Public Bold As Boolean
        End Class

        Private Class GridRow
            Public Texts As String()
            Public Formats As CellFormat()

            Public Sub New(cols As Integer)
                ReDim Texts(cols - 1)
                ReDim Formats(cols - 1)
            End Sub

            Public Sub Resize(cols As Integer)
                ReDim Preserve Texts(cols - 1)
                ReDim Preserve Formats(cols - 1)
            End Sub
        End Class

        Private mData As New List(Of GridRow)
        Private mCols As Integer
        Private mColWidth As New List(Of Integer)
        Private mColAlign As New List(Of Integer)
        Private mFixedAlign As New List(Of Integer)
        Private mFixedRows As Integer
        Private mFixedCols As Integer
        Private mRow As Integer
        Private mCol As Integer
        Private mRowSel As Integer
        Private mColSel As Integer
        ''' <summary>
        ''' mTopRow and mLeftCol stay private here. VB6 exposes TopRow and LeftCol as read/write
        ''' properties that scroll the grid.
        ''' </summary>
        Private mTopRow As Integer
        Private mLeftCol As Integer
        Private mRedraw As Boolean = True
        Private mScrollBars As ScrollBarsSettings = ScrollBarsSettings.flexScrollBarBoth
        Private mWordWrap As Boolean
        Private mLayoutPending As Boolean
        Private mResizeCol As Integer = -1
        Private mMouseSelecting As Boolean
        Private ReadOnly mVBar As New VScrollBar()
        Private ReadOnly mHBar As New HScrollBar()

        Public Shadows Event Click()
        Public Event DblClick()
        Public Event RowColChange()
        Public Event EnterCell()

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            mVBar.Visible = False
            mHBar.Visible = False
            AddHandler mVBar.ValueChanged, Sub() ScrollTo(mFixedRows + mVBar.Value, mLeftCol)
            AddHandler mHBar.ValueChanged, Sub() ScrollTo(mTopRow, mFixedCols + mHBar.Value)
            Controls.Add(mVBar)
            Controls.Add(mHBar)
            ' VB6 defaults: 2 x 2 with one fixed row and one fixed column.
            Cols = 2
            Rows = 2
            FixedRows = 1
            FixedCols = 1
        End Sub

        ' ---- size of the grid ----

        Public Property Rows As Integer
            Get
                Return mData.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Err.Raise(30009, "MSFlexGrid", "Invalid Row value")
                If value > mData.Count Then
                    For i As Integer = mData.Count To value - 1
                        mData.Add(New GridRow(mCols))
                    Next
                ElseIf value < mData.Count Then
                    mData.RemoveRange(value, mData.Count - value)
                End If
                If mFixedRows > value Then mFixedRows = value
                mRow = ClampIndex(mRow, value)
                mRowSel = ClampIndex(mRowSel, value)
                Changed(True)
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(value As Integer)
                If value < 0 Then Err.Raise(30010, "MSFlexGrid", "Invalid Col value")
                mCols = value
                For Each r As GridRow In mData
                    r.Resize(value)
                Next
                Do While mColWidth.Count < value
                    mColWidth.Add(-1)
                    mColAlign.Add(AlignmentSettings.flexAlignGeneral)
                    mFixedAlign.Add(-1)
                Loop
                If mColWidth.Count > value Then
                    mColWidth.RemoveRange(value, mColWidth.Count - value)
                    mColAlign.RemoveRange(value, mColAlign.Count - value)
                    mFixedAlign.RemoveRange(value, mFixedAlign.Count - value)
                End If
                If mFixedCols > value Then mFixedCols = value
                mCol = ClampIndex(mCol, value)
                mColSel = ClampIndex(mColSel, value)
                Changed(True)
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > mData.Count Then Err.Raise(30011, "MSFlexGrid", "Invalid FixedRows value")
                mFixedRows = value
                mTopRow = value
                If mRow < value AndAlso value < mData.Count Then
                    mRow = value
                    mRowSel = value
                End If
                Changed(True)
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > mCols Then Err.Raise(30012, "MSFlexGrid", "Invalid FixedCols value")
                mFixedCols = value
                mLeftCol = value
                If mCol < value AndAlso value < mCols Then
                    mCol = value
                    mColSel = value
                End If
                Changed(True)
            End Set
        End Property

        ' ---- current cell and selection ----

        ' Setting Row or Col moves the current cell (fixed cells too) and collapses the selection
        ' onto it.
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= mData.Count Then Err.Raise(30009, "MSFlexGrid", "Invalid Row value")
                MoveTo(value, mCol)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= mCols Then Err.Raise(30010, "MSFlexGrid", "Invalid Col value")
                MoveTo(mRow, value)
            End Set
        End Property

        ''' <summary>
        ''' RowSel is read-only in this stub, while VB6 lets code set RowSel to extend the selection
        ''' down from Row. Here only ColSel, keyboard moves and mouse drags change it.
        ''' </summary>
        Public ReadOnly Property RowSel As Integer
            Get
                Return mRowSel
            End Get
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= mCols Then Err.Raise(30010, "MSFlexGrid", "Invalid Col value")
                mColSel = value
                Changed(False)
            End Set
        End Property

        ''' <summary>
        ''' Only RowColChange and EnterCell are raised here, and only when the cell really moves.
        ''' VB6 also raises LeaveCell before the move and SelChange when the selection changes.
        ''' Neither of those is raised for MoveTo, the ColSel setter or a mouse drag.
        ''' </summary>
        Private Sub MoveTo(r As Integer, c As Integer)
            Dim moved As Boolean = r <> mRow OrElse c <> mCol
            mRow = r
            mCol = c
            mRowSel = r
            mColSel = c
            Changed(False)
            If moved AndAlso EventsOn(Me) Then
                RaiseEvent RowColChange()
                RaiseEvent EnterCell()
            End If
        End Sub

        ' ---- cell text ----

        Public Overrides Property Text As String
            Get
                If mData Is Nothing OrElse mRow >= mData.Count OrElse mCol >= mCols Then Return ""
                Return If(mData(mRow).Texts(mCol), "")
            End Get
            Set(value As String)
                If mData Is Nothing Then Return
                If mRow >= mData.Count OrElse mCol >= mCols Then Err.Raise(30009, "MSFlexGrid", "Invalid Row value")
                mData(mRow).Texts(mCol) = If(value, "")
                Changed(False)
            End Set
        End Property

        Public Property TextMatrix(Row As Integer, Col As Integer) As String
            Get
                CheckCell(Row, Col)
                Return If(mData(Row).Texts(Col), "")
            End Get
            Set(value As String)
                CheckCell(Row, Col)
                mData(Row).Texts(Col) = If(value, "")
                Changed(False)
            End Set
        End Property

        ' Appends a row (or inserts it before row index) with the tab-separated cell texts.
        Public Sub AddItem(Item As String, Optional index As Object = Nothing)
            Dim at As Integer = If(index Is Nothing, mData.Count, CInt(index))
            If at < 0 OrElse at > mData.Count Then Err.Raise(381, "MSFlexGrid", "Subscript out of range")
            Dim r As New GridRow(mCols)
            Dim parts As String() = If(Item, "").Split(ControlChars.Tab)
            For c As Integer = 0 To Math.Min(parts.Length, mCols) - 1
                r.Texts(c) = parts(c)
            Next
            mData.Insert(at, r)
            Changed(True)
        End Sub

        Public Sub RemoveItem(index As Integer)
            If index < 0 OrElse index >= mData.Count Then Err.Raise(381, "MSFlexGrid", "Subscript out of range")
            If index >= mFixedRows AndAlso mData.Count - mFixedRows <= 1 Then Err.Raise(30015, "MSFlexGrid", "Cannot remove last non-fixed row")
            mData.RemoveAt(index)
            mRow = ClampIndex(mRow, mData.Count)
            mRowSel = ClampIndex(mRowSel, mData.Count)
            Changed(True)
        End Sub

        ' Clears text and cell formats; the size stays.
        Public Sub Clear()
            For Each r As GridRow In mData
                Array.Clear(r.Texts, 0, r.Texts.Length)
                Array.Clear(r.Formats, 0, r.Formats.Length)
            Next
            Changed(False)
        End Sub

        ' ---- columns ----

        ' Width in twips; -1 restores the default.
        Public Property ColWidth(index As Integer) As Integer
            Get
                CheckCol(index)
                Return If(mColWidth(index) < 0, DefaultColWidth, mColWidth(index))
            End Get
            Set(value As Integer)
                CheckCol(index)
                mColWidth(index) = If(value < 0, -1, value)
                Changed(True)
            End Set
        End Property

        Public Property ColAlignment(index As Integer) As Integer
            Get
                CheckCol(index)
                Return mColAlign(index)
            End Get
            Set(value As Integer)
                CheckCol(index)
                mColAlign(index) = value
                Changed(False)
            End Set
        End Property

        Public Property FixedAlignment(index As Integer) As Integer
            Get
                CheckCol(index)
                Return If(mFixedAlign(index) < 0, mColAlign(index), mFixedAlign(index))
            End Get
            Set(value As Integer)
                CheckCol(index)
                mFixedAlign(index) = value
                Changed(False)
            End Set
        End Property

        ' ---- format of the current cell ----

        Public Property CellAlignment As Integer
            Get
                Return AlignmentOf(mRow, mCol)
            End Get
            Set(value As Integer)
                CurrentFormat().Alignment = value
                Changed(False)
            End Set
        End Property

        Public Property CellForeColor As Color
            Get
                Dim f As CellFormat = FormatAt(mRow, mCol)
                Return If(f Is Nothing OrElse f.ForeColor.IsEmpty, ForeColor, f.ForeColor)
            End Get
            Set(value As Color)
                CurrentFormat().ForeColor = value
                Changed(False)
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Dim f As CellFormat = FormatAt(mRow, mCol)
                Return If(f Is Nothing OrElse f.BackColor.IsEmpty, BackColor, f.BackColor)
            End Get
            Set(value As Color)
                CurrentFormat().BackColor = value
                Changed(False)
            End Set
        End Property

        Public Property CellFontBold As Boolean
            Get
                Dim f As CellFormat = FormatAt(mRow, mCol)
                Return If(f Is Nothing, Font.Bold, f.Bold)
            End Get
            Set(value As Boolean)
                CurrentFormat().Bold = value
                Changed(False)
            End Set
        End Property

        ' ---- appearance (the designer sets these) ----

        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(value As Boolean)
                mRedraw = value
                If value Then Changed(True)
            End Set
        End Property

        Public Property ScrollBars As ScrollBarsSettings
            Get
                Return mScrollBars
            End Get
            Set(value As ScrollBarsSettings)
                mScrollBars = value
                Changed(True)
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return mWordWrap
            End Get
            Set(value As Boolean)
                mWordWrap = value
                Changed(False)
            End Set
        End Property

        ''' <summary>
        ''' This value is stored but never read. In VB6, True makes a click on a fixed header select
        ''' the whole row or column. Here a click in a fixed row is ignored, and a click in a fixed
        ''' column moves to the first scrollable column of that row.
        ''' </summary>
        Public Property AllowBigSelection As Boolean = True
        Public Property AllowUserResizing As AllowUserResizeSettings
        ''' <summary>
        ''' Appearance is stored but painting ignores it, so flex3D and flat grids look the same.
        ''' BorderStyle only chooses between a single line and no border.
        ''' </summary>
        Public Property Appearance As AppearanceSettings = AppearanceSettings.flex3D
        Public Property BorderStyle As BorderStyleSettings = BorderStyleSettings.flexBorderSingle
        Public Property FocusRect As FocusRectSettings = FocusRectSettings.flexFocusLight
        Public Property HighLight As HighLightSettings = HighLightSettings.flexHighlightAlways
        ''' <summary>
        ''' Only flexSelectionByRow changes behaviour here, in InSelection, SelectByMouse,
        ''' OnMouseMove and OnKeyDown. flexSelectionByColumn is treated like free selection, whereas
        ''' VB6 selects whole columns in that mode.
        ''' </summary>
        Public Property SelectionMode As SelectionModeSettings
        Public Property GridLines As GridLineSettings = GridLineSettings.flexGridFlat
        Public Property GridLinesFixed As GridLineSettings = GridLineSettings.flexGridInset
        ''' <summary>
        ''' GridLineWidth is never read. Grid lines are always drawn with a 1-pixel pen, while VB6
        ''' draws them at this width.
        ''' </summary>
        Public Property GridLineWidth As Integer = 1
        ''' <summary>
        ''' FormatString is stored only. VB6 parses it into header texts, column widths and
        ''' alignments (| between columns, &lt; ^ &gt; for alignment, ; before row headers). Here it
        ''' changes no cell, width or alignment.
        ''' </summary>
        Public Property FormatString As String
        ' Color.Empty means VB6's default colour for that part.
        Public Property BackColorBkg As Color
        Public Property BackColorFixed As Color
        Public Property BackColorSel As Color
        Public Property ForeColorFixed As Color
        Public Property ForeColorSel As Color
        Public Property GridColor As Color
        Public Property GridColorFixed As Color

        ' The code sizes the grid in twips (Rows = Height / 230, ColWidth(1) = Width - ...).
        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Height = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Width = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Top = value \ TwipsPerPixel
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed(True)
        End Sub

        ' Does what a mouse click on the cell does (tests drive the grid with it).
        Public Sub ClickCell(row As Integer, col As Integer, Optional doubleClick As Boolean = False)
            SelectByMouse(row, col)
            OnClick(EventArgs.Empty)
            If doubleClick Then OnDoubleClick(EventArgs.Empty)
        End Sub

        ' ---- helpers of the cell model ----

        Private Shared Function ClampIndex(i As Integer, count As Integer) As Integer
            Return Math.Max(0, Math.Min(i, count - 1))
        End Function

        Private Sub CheckCol(c As Integer)
            If c < 0 OrElse c >= mCols Then Err.Raise(30010, "MSFlexGrid", "Invalid Col value")
        End Sub

        Private Sub CheckCell(r As Integer, c As Integer)
            If r < 0 OrElse r >= mData.Count OrElse c < 0 OrElse c >= mCols Then Err.Raise(381, "MSFlexGrid", "Subscript out of range")
        End Sub

        Private Function FormatAt(r As Integer, c As Integer) As CellFormat
            If r >= mData.Count OrElse c >= mCols Then Return Nothing
            Return mData(r).Formats(c)
        End Function

        Private Function CurrentFormat() As CellFormat
            If mRow >= mData.Count OrElse mCol >= mCols Then Err.Raise(30009, "MSFlexGrid", "Invalid Row value")
            Dim row As GridRow = mData(mRow)
            If row.Formats(mCol) Is Nothing Then row.Formats(mCol) = New CellFormat()
            Return row.Formats(mCol)
        End Function

        Private Function AlignmentOf(r As Integer, c As Integer) As Integer
            Dim f As CellFormat = FormatAt(r, c)
            If f IsNot Nothing AndAlso f.Alignment >= 0 Then Return f.Alignment
            If c >= mCols Then Return AlignmentSettings.flexAlignGeneral
            If (r < mFixedRows OrElse c < mFixedCols) AndAlso mFixedAlign(c) >= 0 Then Return mFixedAlign(c)
            Return mColAlign(c)
        End Function

        ' A change to the data repaints; a change of size also re-lays out the scroll bars once
        ' the current batch of changes is done.
        Private Sub Changed(layout As Boolean)
            If layout Then
                If Not IsHandleCreated Then
                    UpdateScrollBars()
                ElseIf Not mLayoutPending Then
                    mLayoutPending = True
                    BeginInvoke(New MethodInvoker(Sub()
                                                      mLayoutPending = False
                                                      UpdateScrollBars()
                                                  End Sub))
                End If
            End If
            If mRedraw Then Invalidate()
        End Sub

        ' ---- layout ----

        Private Function RowPx() As Integer
            ' Every row is Font.Height + 3 pixels tall and no RowHeight property exists. In VB6,
            ' each row's height can be set in twips through RowHeight.
            Return Font.Height + 3
        End Function

        Private Function ColPx(c As Integer) As Integer
            Return If(mColWidth(c) < 0, DefaultColWidth, mColWidth(c)) \ TwipsPerPixel
        End Function

        Private Function DataArea() As Rectangle
            Dim w As Integer = ClientSize.Width - If(mVBar.Visible, mVBar.Width, 0)
            Dim h As Integer = ClientSize.Height - If(mHBar.Visible, mHBar.Height, 0)
            Return New Rectangle(0, 0, Math.Max(0, w), Math.Max(0, h))
        End Function

        Private Function VisibleRowCount(areaHeight As Integer) As Integer
            Return Math.Max(1, (areaHeight - mFixedRows * RowPx()) \ RowPx())
        End Function

        ' Rows and columns on screen, in order: the fixed ones, then from the first scrolled one.
        Private Function ShownRows() As List(Of Integer)
            Dim list As New List(Of Integer)
            For r As Integer = 0 To mFixedRows - 1
                list.Add(r)
            Next
            For r As Integer = Math.Max(mTopRow, mFixedRows) To mData.Count - 1
                If (list.Count - 1) * RowPx() > ClientSize.Height Then Exit For
                list.Add(r)
            Next
            Return list
        End Function

        Private Function ShownCols() As List(Of Integer)
            Dim list As New List(Of Integer)
            For c As Integer = 0 To mFixedCols - 1
                list.Add(c)
            Next
            For c As Integer = Math.Max(mLeftCol, mFixedCols) To mCols - 1
                list.Add(c)
            Next
            Return list
        End Function

        Private Sub UpdateScrollBars()
            Dim wantV As Boolean = (mScrollBars And ScrollBarsSettings.flexScrollBarVertical) <> 0
            Dim wantH As Boolean = (mScrollBars And ScrollBarsSettings.flexScrollBarHorizontal) <> 0
            Dim totalW As Integer = 0
            For c As Integer = 0 To mCols - 1
                totalW += ColPx(c)
            Next
            Dim cw As Integer = ClientSize.Width, ch As Integer = ClientSize.Height
            Dim needH As Boolean = wantH AndAlso totalW > cw
            Dim needV As Boolean = wantV AndAlso mData.Count * RowPx() > ch - If(needH, mHBar.Height, 0)
            If needV AndAlso wantH AndAlso Not needH AndAlso totalW > cw - mVBar.Width Then needH = True
            Dim areaH As Integer = ch - If(needH, mHBar.Height, 0)
            Dim shown As Integer = VisibleRowCount(areaH)
            Dim scrollRows As Integer = Math.Max(0, mData.Count - mFixedRows)
            mTopRow = Math.Max(mFixedRows, Math.Min(mTopRow, mFixedRows + Math.Max(0, scrollRows - shown)))
            mLeftCol = Math.Max(mFixedCols, Math.Min(mLeftCol, Math.Max(mFixedCols, mCols - 1)))
            mVBar.SetBounds(cw - mVBar.Width, 0, mVBar.Width, Math.Max(0, areaH))
            mHBar.SetBounds(0, ch - mHBar.Height, Math.Max(0, cw - If(needV, mVBar.Width, 0)), mHBar.Height)
            mVBar.Minimum = 0
            mVBar.Maximum = Math.Max(0, scrollRows - 1)
            mVBar.LargeChange = Math.Max(1, shown)
            mVBar.Value = Math.Min(mTopRow - mFixedRows, mVBar.Maximum)
            mHBar.Minimum = 0
            mHBar.Maximum = Math.Max(0, mCols - mFixedCols - 1)
            mHBar.LargeChange = 1
            mHBar.Value = Math.Min(mLeftCol - mFixedCols, mHBar.Maximum)
            mVBar.Visible = needV
            mHBar.Visible = needH
        End Sub

        Private Sub ScrollTo(topRow As Integer, leftCol As Integer)
            If topRow = mTopRow AndAlso leftCol = mLeftCol Then Return
            mTopRow = topRow
            mLeftCol = leftCol
            Invalidate()
        End Sub

        Private Sub EnsureVisible(r As Integer, c As Integer)
            Dim top As Integer = mTopRow
            Dim shown As Integer = VisibleRowCount(DataArea().Height)
            If r >= mFixedRows Then
                If r < top Then top = r
                If r >= top + shown Then top = r - shown + 1
            End If
            Dim left As Integer = mLeftCol
            If c >= mFixedCols AndAlso c < left Then left = c
            If top <> mTopRow OrElse left <> mLeftCol Then
                mTopRow = top
                mLeftCol = left
                UpdateScrollBars()
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateScrollBars()
        End Sub

        ' ---- painting ----

        Private Function InSelection(r As Integer, c As Integer) As Boolean
            If r < mFixedRows OrElse c < mFixedCols Then Return False
            If r < Math.Min(mRow, mRowSel) OrElse r > Math.Max(mRow, mRowSel) Then Return False
            If SelectionMode = SelectionModeSettings.flexSelectionByRow Then Return True
            If mRow = mRowSel AndAlso mCol = mColSel Then Return False
            Return c >= Math.Min(mCol, mColSel) AndAlso c <= Math.Max(mCol, mColSel)
        End Function

        Private Shared Function Pick(c As Color, fallback As Color) As Color
            Return If(c.IsEmpty, fallback, c)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = DataArea()
            Using bkg As New SolidBrush(Pick(BackColorBkg, SystemColors.AppWorkspace))
                g.FillRectangle(bkg, area)
            End Using
            Dim showSel As Boolean = Me.HighLight = HighLightSettings.flexHighlightAlways OrElse
                (Me.HighLight = HighLightSettings.flexHighlightWithFocus AndAlso Focused)
            Dim rp As Integer = RowPx()
            Dim cols As List(Of Integer) = ShownCols()
            Dim y As Integer = 0
            For Each r As Integer In ShownRows()
                If y >= area.Bottom Then Exit For
                Dim x As Integer = 0
                For Each c As Integer In cols
                    If x >= area.Right Then Exit For
                    Dim w As Integer = ColPx(c)
                    If w > 0 Then PaintCell(g, r, c, New Rectangle(x, y, w, rp), showSel)
                    x += w
                Next
                y += rp
            Next
            If BorderStyle = BorderStyleSettings.flexBorderSingle Then
                ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            End If
        End Sub

        Private Sub PaintCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle, showSel As Boolean)
            Dim isFixed As Boolean = r < mFixedRows OrElse c < mFixedCols
            Dim f As CellFormat = mData(r).Formats(c)
            Dim back As Color, fore As Color
            If isFixed Then
                back = Pick(BackColorFixed, SystemColors.Control)
                fore = Pick(ForeColorFixed, SystemColors.ControlText)
            ElseIf showSel AndAlso InSelection(r, c) Then
                back = Pick(BackColorSel, SystemColors.Highlight)
                fore = Pick(ForeColorSel, SystemColors.HighlightText)
                f = Nothing
            Else
                back = BackColor
                fore = ForeColor
            End If
            If f IsNot Nothing Then
                back = Pick(f.BackColor, back)
                fore = Pick(f.ForeColor, fore)
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using

            Dim text As String = mData(r).Texts(c)
            If Not String.IsNullOrEmpty(text) Then
                Dim a As Integer = AlignmentOf(r, c)
                If a = AlignmentSettings.flexAlignGeneral Then
                    a = If(IsNumeric(text), AlignmentSettings.flexAlignRightCenter, AlignmentSettings.flexAlignLeftCenter)
                End If
                Dim flags As TextFormatFlags = TextFormatFlags.NoPrefix Or
                    If(mWordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
                Select Case a \ 3
                    Case 1 : flags = flags Or TextFormatFlags.HorizontalCenter
                    Case 2 : flags = flags Or TextFormatFlags.Right
                End Select
                Select Case a Mod 3
                    Case 1 : flags = flags Or TextFormatFlags.VerticalCenter
                    Case 2 : flags = flags Or TextFormatFlags.Bottom
                End Select
                Dim textRect As New Rectangle(rc.X + 2, rc.Y + 1, Math.Max(0, rc.Width - 4), Math.Max(0, rc.Height - 2))
                If f IsNot Nothing AndAlso f.Bold AndAlso Not Font.Bold Then
                    Using bold As New Font(Font, Font.Style Or FontStyle.Bold)
                        TextRenderer.DrawText(g, text, bold, textRect, fore, flags)
                    End Using
                Else
                    TextRenderer.DrawText(g, text, Font, textRect, fore, flags)
                End If
            End If

            Dim lines As GridLineSettings = If(isFixed, GridLinesFixed, GridLines)
            If lines <> GridLineSettings.flexGridNone Then
                Using p As New Pen(If(isFixed, Pick(GridColorFixed, SystemColors.ControlDark), Pick(GridColor, Color.Silver)))
                    g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                    g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                End Using
            End If
            If r = mRow AndAlso c = mCol AndAlso Not isFixed AndAlso Focused AndAlso FocusRect <> FocusRectSettings.flexFocusNone Then
                If FocusRect = FocusRectSettings.flexFocusHeavy Then
                    Using p As New Pen(fore, 2)
                        g.DrawRectangle(p, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                    End Using
                Else
                    ControlPaint.DrawFocusRectangle(g, rc)
                End If
            End If
        End Sub

        ' ---- mouse and keyboard ----

        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As Boolean
            row = -1
            col = -1
            Dim y As Integer = 0
            For Each r As Integer In ShownRows()
                If pt.Y >= y AndAlso pt.Y < y + RowPx() Then row = r
                y += RowPx()
            Next
            Dim x As Integer = 0
            For Each c As Integer In ShownCols()
                If pt.X >= x AndAlso pt.X < x + ColPx(c) Then col = c
                x += ColPx(c)
            Next
            Return row >= 0 AndAlso col >= 0
        End Function

        ' The column whose right edge is under the pointer, in the fixed rows (for resizing).
        Private Function ResizeEdgeAt(pt As Point) As Integer
            If AllowUserResizing <> AllowUserResizeSettings.flexResizeColumns AndAlso
               AllowUserResizing <> AllowUserResizeSettings.flexResizeBoth Then Return -1
            If pt.Y >= Math.Max(1, mFixedRows) * RowPx() Then Return -1
            Dim x As Integer = 0
            For Each c As Integer In ShownCols()
                x += ColPx(c)
                If Math.Abs(pt.X - x) <= 2 Then Return c
            Next
            Return -1
        End Function

        Private Function ColLeft(col As Integer) As Integer
            Dim x As Integer = 0
            For Each c As Integer In ShownCols()
                If c = col Then Return x
                x += ColPx(c)
            Next
            Return x
        End Function

        ' A click on a scrollable cell makes it the current cell; fixed cells do not take it.
        Private Sub SelectByMouse(r As Integer, c As Integer)
            If r < mFixedRows OrElse r >= mData.Count OrElse c >= mCols Then Return
            If c < mFixedCols Then c = Math.Min(mFixedCols, mCols - 1)
            MoveTo(r, c)
            If SelectionMode = SelectionModeSettings.flexSelectionByRow Then mColSel = mCols - 1
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If CanFocus AndAlso Not Focused Then Focus()
            If e.Button <> MouseButtons.Left Then Return
            mResizeCol = ResizeEdgeAt(e.Location)
            If mResizeCol >= 0 Then Return
            Dim r, c As Integer
            HitTest(e.Location, r, c)
            If r >= 0 AndAlso c >= 0 Then
                SelectByMouse(r, c)
                mMouseSelecting = True
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If mResizeCol >= 0 Then
                mColWidth(mResizeCol) = Math.Max(0, e.X - ColLeft(mResizeCol)) * TwipsPerPixel
                Changed(True)
                Return
            End If
            Cursor = If(ResizeEdgeAt(e.Location) >= 0, Cursors.VSplit, Cursors.Default)
            If mMouseSelecting AndAlso e.Button = MouseButtons.Left AndAlso SelectionMode <> SelectionModeSettings.flexSelectionByRow Then
                Dim r, c As Integer
                If HitTest(e.Location, r, c) AndAlso r >= mFixedRows AndAlso c >= mFixedCols AndAlso
                   (r <> mRowSel OrElse c <> mColSel) Then
                    mRowSel = r
                    mColSel = c
                    Invalidate()
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            mResizeCol = -1
            mMouseSelecting = False
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If mVBar.Visible Then
                mVBar.Value = Math.Max(0, Math.Min(mVBar.Maximum - mVBar.LargeChange + 1, mVBar.Value - Math.Sign(e.Delta) * 3))
            End If
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If EventsOn(Me) Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If EventsOn(Me) Then RaiseEvent DblClick()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If mData.Count <= mFixedRows OrElse mCols <= mFixedCols Then Return
            Dim r As Integer = Math.Max(mRow, mFixedRows), c As Integer = Math.Max(mCol, mFixedCols)
            Dim page As Integer = VisibleRowCount(DataArea().Height)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : c = mFixedCols
                Case Keys.End : c = mCols - 1
                Case Else : Return
            End Select
            r = Math.Max(mFixedRows, Math.Min(r, mData.Count - 1))
            c = Math.Max(mFixedCols, Math.Min(c, mCols - 1))
            MoveTo(r, c)
            If SelectionMode = SelectionModeSettings.flexSelectionByRow Then mColSel = mCols - 1
            EnsureVisible(r, c)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

    End Class

End Namespace
