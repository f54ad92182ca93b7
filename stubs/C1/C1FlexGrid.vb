' Stand-in for the ComponentOne FlexGrid library (C1.Win.C1FlexGrid): a working grid control
' built on the WinForms DataGridView. It keeps a cell matrix with fixed (header) rows and columns,
' binds to a DataTable/DataView, lets the user edit cells (written back to the bound rows),
' reports and paints merged ranges of equal neighbouring cells, and applies simple cell styles.
' Only the members the UniStudent code calls are here.
Option Strict Off

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.C1.Win.C1FlexGrid

    Public Enum AllowMergingEnum
        None = 0
        Free = 1
        Fixed = 5
        Custom = 7
        FixedOnly = 8
    End Enum

    Public Enum AllowFreezingEnum
        None = 0
        Both = 3
    End Enum

    Public Enum TextAlignEnum
        LeftCenter = 1
        CenterCenter = 4
        ''' <summary>Default: numbers to the right, text to the left.</summary>
        GeneralCenter = 10
    End Enum

    ''' <summary>
    ''' Kept in a module so that a file importing both C1.C1Report and C1.Win.C1FlexGrid takes the
    ''' report's BorderStyleEnum for a bare BorderStyleEnum (module members rank below namespace types).
    ''' </summary>
    <Microsoft.VisualBasic.HideModuleName()> _
    Public Module FlexGridBorderStyle
        Public Enum BorderStyleEnum
            None = 0
            Flat = 1
        End Enum
    End Module

    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
    End Enum

    Public Enum DropModeEnum
        None = 0
        Manual = 1
        Automatic = 2
    End Enum

    Public Enum FileFormatEnum
        Excel = 4
    End Enum

    <Flags()> _
    Public Enum FileFlags
        None = 0
    End Enum

    ''' <summary>A rectangle of cells, as reported by GetMergedRange.</summary>
    Public Structure CellRange
        Public TopRow As Integer
        Public LeftCol As Integer
        Public BottomRow As Integer
        Public RightCol As Integer
        Public Sub New(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            TopRow = r1 : LeftCol = c1 : BottomRow = r2 : RightCol = c2
        End Sub
        Public ReadOnly Property IsSingleCell() As Boolean
            Get
                Return TopRow = BottomRow AndAlso LeftCol = RightCol
            End Get
        End Property
    End Structure

    Public Class CellBorder
        Public Property Color As Color = Color.Gray
        Public Property Style As BorderStyleEnum = BorderStyleEnum.Flat
    End Class

    Public Class CellStyle
        Private ReadOnly _name As String
        Public Sub New(ByVal name As String)
            _name = name
        End Sub
        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Public ReadOnly Property Border As New CellBorder
    End Class

    Public Class CellStyleCollection
        Private ReadOnly _owner As C1FlexGrid
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(ByVal owner As C1FlexGrid)
            _owner = owner
            ' Only the Normal and Fixed styles are built in, so Item with another built-in name
            ' such as Alternate or Highlight gives Nothing here, while the library creates those
            ' styles itself.
            Dim n As CellStyle = Add("Normal")
            n.BackColor = Color.White : n.ForeColor = Color.Black
            Dim f As CellStyle = Add("Fixed")
            f.BackColor = SystemColors.Control : f.ForeColor = SystemColors.ControlText
            f.TextAlign = TextAlignEnum.CenterCenter
        End Sub
        Public ReadOnly Property Normal() As CellStyle
            Get
                Return _styles("Normal")
            End Get
        End Property
        Public ReadOnly Property Fixed() As CellStyle
            Get
                Return _styles("Fixed")
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                If _styles.TryGetValue(name, s) Then Return s
                Return Nothing
            End Get
        End Property
        Public Function Add(ByVal name As String) As CellStyle
            Dim s As CellStyle = Nothing
            If Not _styles.TryGetValue(name, s) Then
                s = New CellStyle(name)
                _styles(name) = s
            End If
            If _owner IsNot Nothing Then _owner.RefreshView()
            Return s
        End Function
    End Class

    Public Class Row
        Friend Owner As C1FlexGrid
        Friend DataRow As DataRowView
        Private _allowMerging As Boolean
        Private _height As Integer = -1
        Private _visible As Boolean = True
        Public Property AllowMerging() As Boolean
            Get
                Return _allowMerging
            End Get
            Set(ByVal value As Boolean)
                _allowMerging = value
                Owner.RefreshView()
            End Set
        End Property
        Public Property Height() As Integer
            Get
                Return _height
            End Get
            Set(ByVal value As Integer)
                _height = value
                Owner.RefreshView()
            End Set
        End Property
        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Owner.RefreshView()
            End Set
        End Property
    End Class

    Public Class Column
        Friend Owner As C1FlexGrid
        Friend DataColumn As DataColumn
        Private _name As String = ""
        Private _width As Integer = -1
        Private _visible As Boolean = True
        Private _allowMerging As Boolean
        Private _textAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Private _format As String = ""
        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property
        ''' <summary>Set width in pixels; -1 means the grid's default width.</summary>
        Public Property Width() As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                Owner.RefreshView()
            End Set
        End Property
        Public ReadOnly Property WidthDisplay() As Integer
            Get
                If _width < 0 Then Return C1FlexGrid.DefaultColumnWidth
                Return _width
            End Get
        End Property
        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Owner.RefreshView()
            End Set
        End Property
        Public Property AllowMerging() As Boolean
            Get
                Return _allowMerging
            End Get
            Set(ByVal value As Boolean)
                _allowMerging = value
                Owner.RefreshView()
            End Set
        End Property
        Public Property TextAlign() As TextAlignEnum
            Get
                Return _textAlign
            End Get
            Set(ByVal value As TextAlignEnum)
                _textAlign = value
                Owner.RefreshView()
            End Set
        End Property
        Public Property Format() As String
            Get
                Return _format
            End Get
            Set(ByVal value As String)
                _format = If(value, "")
                Owner.RefreshView()
            End Set
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly _owner As C1FlexGrid
        Friend ReadOnly List As New List(Of Row)
        Private _fixed As Integer = 1
        Private _defaultSize As Integer = 20
        Friend Sub New(ByVal owner As C1FlexGrid)
            _owner = owner
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property
        Public Property Count() As Integer
            Get
                Return List.Count
            End Get
            Set(ByVal value As Integer)
                _owner.SetRowCount(Math.Max(0, value))
            End Set
        End Property
        ''' <summary>Number of header rows at the top. When bound, header rows are added above the data rows.</summary>
        Public Property Fixed() As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                value = Math.Max(0, value)
                Dim old As Integer = _fixed
                _fixed = value
                _owner.FixedRowsChanged(old, value)
            End Set
        End Property
        Public Property DefaultSize() As Integer
            Get
                Return _defaultSize
            End Get
            Set(ByVal value As Integer)
                _defaultSize = value
                _owner.RefreshView()
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly _owner As C1FlexGrid
        Friend ReadOnly List As New List(Of Column)
        Private _fixed As Integer = 1
        Private _frozen As Integer
        Friend Sub New(ByVal owner As C1FlexGrid)
            _owner = owner
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As Column
            Get
                Dim i As Integer = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("Không có cột " & name)
                Return List(i)
            End Get
        End Property
        Public Function IndexOf(ByVal name As String) As Integer
            For i As Integer = 0 To List.Count - 1
                If String.Equals(List(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
        Public Property Count() As Integer
            Get
                Return List.Count
            End Get
            Set(ByVal value As Integer)
                _owner.SetColCount(Math.Max(0, value))
            End Set
        End Property
        ''' <summary>Number of header columns at the left. When bound, header columns are added before the data columns.</summary>
        Public Property Fixed() As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                value = Math.Max(0, value)
                Dim old As Integer = _fixed
                _fixed = value
                _owner.FixedColsChanged(old, value)
            End Set
        End Property
        ''' <summary>Scrollable columns kept in view after the fixed ones.</summary>
        Public Property Frozen() As Integer
            Get
                Return _frozen
            End Get
            Set(ByVal value As Integer)
                _frozen = Math.Max(0, value)
                _owner.RefreshView()
            End Set
        End Property
    End Class

    <DesignerCategory("Code")> _
    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Friend Const DefaultColumnWidth As Integer = 80

        Private ReadOnly _grid As DataGridView
        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private ReadOnly _styles As CellStyleCollection
        Private ReadOnly _cells As New List(Of List(Of Object))
        Private ReadOnly _cellStyles As New Dictionary(Of Long, CellStyle)
        Private _dataSource As Object
        Private _view As DataView
        Private _initializing As Integer
        Private _refreshing As Boolean
        Private _writing As Boolean

        Public Sub New()
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _styles = New CellStyleCollection(Me)
            _grid = New DataGridView()
            With _grid
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersVisible = False
                .RowHeadersVisible = False
                .BackgroundColor = Color.White
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            End With
            AddHandler _grid.CellValueNeeded, AddressOf Grid_CellValueNeeded
            AddHandler _grid.CellValuePushed, AddressOf Grid_CellValuePushed
            AddHandler _grid.CellPainting, AddressOf Grid_CellPainting
            AddHandler _grid.CellBeginEdit, AddressOf Grid_CellBeginEdit
            AddHandler _grid.ColumnWidthChanged, AddressOf Grid_ColumnWidthChanged
            AddHandler _grid.Scroll, Sub(s, e) _grid.Invalidate()
            Controls.Add(_grid)
            SetColCount(_cols.Fixed)
            SetRowCount(_rows.Fixed)
        End Sub

#Region "Designer properties"
        Public Property AllowEditing As Boolean = True
        ''' <summary>
        ''' Only stored and never read, so the user cannot freeze rows or columns by dragging here,
        ''' unlike the library.
        ''' </summary>
        Public Property AllowFreezing As AllowFreezingEnum = AllowFreezingEnum.None
        Private _allowMerging As AllowMergingEnum = AllowMergingEnum.None
        Public Property AllowMerging() As AllowMergingEnum
            Get
                Return _allowMerging
            End Get
            Set(ByVal value As AllowMergingEnum)
                _allowMerging = value
                RefreshView()
            End Set
        End Property
        Private _allowMergingFixed As AllowMergingEnum = AllowMergingEnum.None
        Public Property AllowMergingFixed() As AllowMergingEnum
            Get
                Return _allowMergingFixed
            End Get
            Set(ByVal value As AllowMergingEnum)
                _allowMergingFixed = value
                RefreshView()
            End Set
        End Property
        Public Shadows Property BorderStyle() As Util.BaseControls.BorderStyleEnum
            Get
                Return If(_grid.BorderStyle = Windows.Forms.BorderStyle.None, Util.BaseControls.BorderStyleEnum.None, Util.BaseControls.BorderStyleEnum.Light3D)
            End Get
            Set(ByVal value As Util.BaseControls.BorderStyleEnum)
                _grid.BorderStyle = If(value = Util.BaseControls.BorderStyleEnum.None, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property
        ''' <summary>
        ''' Only stored and never read, so no drag-and-drop is set up here, whereas the library
        ''' accepts drops when this is Manual or Automatic.
        ''' </summary>
        Public Property DropMode As DropModeEnum = DropModeEnum.None
        Private _selectionMode As SelectionModeEnum = SelectionModeEnum.Default
        Public Property SelectionMode() As SelectionModeEnum
            Get
                Return _selectionMode
            End Get
            Set(ByVal value As SelectionModeEnum)
                _selectionMode = value
                _grid.MultiSelect = (value <> SelectionModeEnum.Cell)
            End Set
        End Property
        ''' <summary>Style text saved by the form designer; kept as given.</summary>
        Public Property StyleInfo As String = ""

        Public Overrides Property BackColor() As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As Color)
                MyBase.BackColor = value
                If _grid IsNot Nothing Then _grid.BackgroundColor = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = Math.Max(0, _initializing - 1)
            RefreshView()
        End Sub
#End Region

#Region "Rows, columns, cells"
        Public ReadOnly Property Rows() As RowCollection
            Get
                Return _rows
            End Get
        End Property
        Public ReadOnly Property Cols() As ColumnCollection
            Get
                Return _cols
            End Get
        End Property
        Public ReadOnly Property Styles() As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property

        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return _cells(row)(col)
            End Get
            Set(ByVal value As Object)
                SetCell(row, col, value, True)
                InvalidateCell(row, col)
            End Set
        End Property
        Default Public Property Item(ByVal row As Integer, ByVal colName As String) As Object
            Get
                Return Item(row, ColIndex(colName))
            End Get
            Set(ByVal value As Object)
                Item(row, ColIndex(colName)) = value
            End Set
        End Property

        Private Function ColIndex(ByVal colName As String) As Integer
            Dim c As Integer = _cols.IndexOf(colName)
            If c < 0 Then Throw New ArgumentException("Không có cột " & colName)
            Return c
        End Function

        ''' <summary>Stores a cell value; for a bound data cell it is also written to the data row.</summary>
        Private Sub SetCell(ByVal row As Integer, ByVal col As Integer, ByVal value As Object, ByVal writeThrough As Boolean)
            If writeThrough AndAlso row >= _rows.Fixed Then
                Dim dr As DataRowView = _rows(row).DataRow
                Dim dc As DataColumn = _cols(col).DataColumn
                If dr IsNot Nothing AndAlso dc IsNot Nothing AndAlso Not dc.ReadOnly Then
                    Dim v As Object = value
                    If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "" AndAlso dc.DataType IsNot GetType(String)) Then
                        v = DBNull.Value
                    ElseIf v IsNot DBNull.Value AndAlso Not dc.DataType.IsInstanceOfType(v) Then
                        v = Convert.ChangeType(v, dc.DataType)
                    End If
                    _writing = True
                    Try
                        dr.BeginEdit()
                        dr(dc.ColumnName) = v
                        dr.EndEdit()
                    Finally
                        _writing = False
                    End Try
                    value = If(v Is DBNull.Value, Nothing, v)
                End If
            End If
            _cells(row)(col) = value
        End Sub

        Friend Sub SetRowCount(ByVal n As Integer)
            While _rows.List.Count < n
                _rows.List.Add(New Row With {.Owner = Me})
                Dim cells As New List(Of Object)
                For i As Integer = 1 To _cols.List.Count : cells.Add(Nothing) : Next
                _cells.Add(cells)
            End While
            While _rows.List.Count > n
                _rows.List.RemoveAt(_rows.List.Count - 1)
                _cells.RemoveAt(_cells.Count - 1)
            End While
            RefreshView()
        End Sub

        Friend Sub SetColCount(ByVal n As Integer)
            While _cols.List.Count < n
                _cols.List.Add(New Column With {.Owner = Me})
                For Each r As List(Of Object) In _cells : r.Add(Nothing) : Next
            End While
            While _cols.List.Count > n
                _cols.List.RemoveAt(_cols.List.Count - 1)
                For Each r As List(Of Object) In _cells : r.RemoveAt(r.Count - 1) : Next
            End While
            RefreshView()
        End Sub

        Private Sub InsertRows(ByVal at As Integer, ByVal n As Integer)
            For k As Integer = 1 To n
                _rows.List.Insert(at, New Row With {.Owner = Me})
                Dim cells As New List(Of Object)
                For i As Integer = 1 To _cols.List.Count : cells.Add(Nothing) : Next
                _cells.Insert(at, cells)
            Next
        End Sub

        Private Sub InsertCols(ByVal at As Integer, ByVal n As Integer)
            For k As Integer = 1 To n
                _cols.List.Insert(at, New Column With {.Owner = Me})
                For Each r As List(Of Object) In _cells : r.Insert(at, Nothing) : Next
            Next
        End Sub

        Friend Sub FixedRowsChanged(ByVal oldFixed As Integer, ByVal newFixed As Integer)
            If _view IsNot Nothing Then
                ' Bound: header rows are added or taken away above the data rows.
                If newFixed > oldFixed Then
                    InsertRows(oldFixed, newFixed - oldFixed)
                    If oldFixed = 0 Then
                        ' The first header row shows the column names.
                        For c As Integer = 0 To _cols.Count - 1
                            If _cols(c).DataColumn IsNot Nothing Then _cells(0)(c) = _cols(c).DataColumn.ColumnName
                        Next
                    End If
                ElseIf newFixed < oldFixed Then
                    For k As Integer = 1 To oldFixed - newFixed
                        _rows.List.RemoveAt(newFixed)
                        _cells.RemoveAt(newFixed)
                    Next
                End If
                _cellStyles.Clear()
            ElseIf _rows.Count < newFixed Then
                SetRowCount(newFixed)
            End If
            RefreshView()
        End Sub

        Friend Sub FixedColsChanged(ByVal oldFixed As Integer, ByVal newFixed As Integer)
            If _view IsNot Nothing Then
                If newFixed > oldFixed Then
                    InsertCols(oldFixed, newFixed - oldFixed)
                ElseIf newFixed < oldFixed Then
                    For k As Integer = 1 To oldFixed - newFixed
                        _cols.List.RemoveAt(newFixed)
                        For Each r As List(Of Object) In _cells : r.RemoveAt(newFixed) : Next
                    Next
                End If
                _cellStyles.Clear()
            ElseIf _cols.Count < newFixed Then
                SetColCount(newFixed)
            End If
            RefreshView()
        End Sub
#End Region

#Region "Data binding"
        ''' <summary>A DataTable or DataView. Header row 0 gets the column names, data rows follow the fixed rows.</summary>
        Public Property DataSource() As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf View_ListChanged
                _dataSource = value
                _view = Nothing
                If TypeOf value Is DataView Then
                    _view = CType(value, DataView)
                ElseIf TypeOf value Is DataTable Then
                    _view = CType(value, DataTable).DefaultView
                ElseIf TypeOf value Is DataSet AndAlso CType(value, DataSet).Tables.Count > 0 Then
                    _view = CType(value, DataSet).Tables(0).DefaultView
                End If
                _cellStyles.Clear()
                If _view Is Nothing Then
                    _rows.List.Clear() : _cols.List.Clear() : _cells.Clear()
                    SetColCount(_cols.Fixed)
                    SetRowCount(_rows.Fixed)
                Else
                    AddHandler _view.ListChanged, AddressOf View_ListChanged
                    LoadFromView()
                End If
            End Set
        End Property

        Private Sub LoadFromView()
            _refreshing = True
            Try
                Dim t As DataTable = _view.Table
                _rows.List.Clear() : _cols.List.Clear() : _cells.Clear()
                For i As Integer = 1 To _cols.Fixed : _cols.List.Add(New Column With {.Owner = Me}) : Next
                For Each dc As DataColumn In t.Columns
                    _cols.List.Add(New Column With {.Owner = Me, .Name = dc.ColumnName, .DataColumn = dc})
                Next
                For i As Integer = 1 To _rows.Fixed
                    _rows.List.Add(New Row With {.Owner = Me})
                    Dim cells As New List(Of Object)
                    For Each c As Column In _cols.List
                        cells.Add(If(i = 1 AndAlso c.DataColumn IsNot Nothing, CObj(c.DataColumn.ColumnName), Nothing))
                    Next
                    _cells.Add(cells)
                Next
                LoadDataRows()
            Finally
                _refreshing = False
            End Try
            RefreshView()
        End Sub

        ''' <summary>Re-reads the data rows (keeps header rows and values of unbound columns where rows stay).</summary>
        Private Sub LoadDataRows()
            Dim fixedRows As Integer = _rows.Fixed
            While _rows.List.Count > fixedRows + _view.Count
                _rows.List.RemoveAt(_rows.List.Count - 1) : _cells.RemoveAt(_cells.Count - 1)
            End While
            For i As Integer = 0 To _view.Count - 1
                Dim r As Integer = fixedRows + i
                If r >= _rows.List.Count Then
                    _rows.List.Add(New Row With {.Owner = Me})
                    Dim cells As New List(Of Object)
                    For k As Integer = 1 To _cols.List.Count : cells.Add(Nothing) : Next
                    _cells.Add(cells)
                End If
                Dim drv As DataRowView = _view(i)
                _rows.List(r).DataRow = drv
                For c As Integer = 0 To _cols.List.Count - 1
                    Dim dc As DataColumn = _cols.List(c).DataColumn
                    If dc IsNot Nothing AndAlso dc.Table Is _view.Table Then
                        Dim v As Object = drv(dc.ColumnName)
                        _cells(r)(c) = If(v Is DBNull.Value, Nothing, v)
                    End If
                Next
            Next
        End Sub

        Private Sub View_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If _writing OrElse _view Is Nothing Then Return
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse _
               e.ListChangedType = ListChangedType.PropertyDescriptorDeleted OrElse _
               e.ListChangedType = ListChangedType.PropertyDescriptorChanged Then
                LoadFromView()
            Else
                LoadDataRows()
                RefreshView()
            End If
        End Sub
#End Region

#Region "Merging and styles"
        Private Function CellText(ByVal row As Integer, ByVal col As Integer) As String
            Dim v As Object = _cells(row)(col)
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Dim f As String = _cols(col).Format
            If f <> "" AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(f, Nothing)
            ' A date with no time of day always shows as dd/MM/yyyy here, whatever the current
            ' culture; the library formats it with the column Format or the culture's own date
            ' pattern.
            If TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then Return CDate(v).ToString("dd/MM/yyyy")
            Return v.ToString()
        End Function

        Private Function IsFixed(ByVal row As Integer, ByVal col As Integer) As Boolean
            Return row < _rows.Fixed OrElse col < _cols.Fixed
        End Function

        Private Function CanMerge(ByVal row As Integer, ByVal col As Integer) As Boolean
            If IsFixed(row, col) Then
                If _allowMergingFixed <> AllowMergingEnum.None Then Return True
                Return _allowMerging = AllowMergingEnum.Free OrElse _allowMerging = AllowMergingEnum.Fixed OrElse _allowMerging = AllowMergingEnum.FixedOnly
            End If
            Return _allowMerging = AllowMergingEnum.Free
        End Function

        ''' <summary>The block of equal neighbouring cells that (row, col) belongs to, or the cell alone.</summary>
        Public Function GetMergedRange(ByVal row As Integer, ByVal col As Integer) As CellRange
            Dim one As New CellRange(row, col, row, col)
            If row < 0 OrElse col < 0 OrElse row >= _rows.Count OrElse col >= _cols.Count Then Return one
            If Not CanMerge(row, col) OrElse Not _cols(col).Visible OrElse Not _rows(row).Visible Then Return one
            ' Blocks are made of shown cells only, so a hidden column or row ends a block.
            Dim text As String = CellText(row, col)
            If text = "" Then Return one
            Dim fixedRow As Boolean = row < _rows.Fixed
            Dim fixedCol As Boolean = col < _cols.Fixed
            If _rows(row).AllowMerging Then
                Dim c1 As Integer = col, c2 As Integer = col
                While c1 - 1 >= 0 AndAlso _cols(c1 - 1).Visible AndAlso (c1 - 1 < _cols.Fixed) = fixedCol AndAlso CanMerge(row, c1 - 1) AndAlso CellText(row, c1 - 1) = text
                    c1 -= 1
                End While
                While c2 + 1 < _cols.Count AndAlso _cols(c2 + 1).Visible AndAlso (c2 + 1 < _cols.Fixed) = fixedCol AndAlso CanMerge(row, c2 + 1) AndAlso CellText(row, c2 + 1) = text
                    c2 += 1
                End While
                If c2 > c1 Then Return New CellRange(row, c1, row, c2)
            End If
            If _cols(col).AllowMerging Then
                Dim r1 As Integer = row, r2 As Integer = row
                While r1 - 1 >= 0 AndAlso _rows(r1 - 1).Visible AndAlso (r1 - 1 < _rows.Fixed) = fixedRow AndAlso CanMerge(r1 - 1, col) AndAlso CellText(r1 - 1, col) = text
                    r1 -= 1
                End While
                While r2 + 1 < _rows.Count AndAlso _rows(r2 + 1).Visible AndAlso (r2 + 1 < _rows.Fixed) = fixedRow AndAlso CanMerge(r2 + 1, col) AndAlso CellText(r2 + 1, col) = text
                    r2 += 1
                End While
                If r2 > r1 Then Return New CellRange(r1, col, r2, col)
            End If
            Return one
        End Function

        Public Sub SetCellStyle(ByVal row As Integer, ByVal col As Integer, ByVal style As CellStyle)
            Dim key As Long = CLng(row) * 100000L + col
            If style Is Nothing Then
                _cellStyles.Remove(key)
            Else
                _cellStyles(key) = style
            End If
            InvalidateCell(row, col)
        End Sub

        Private Function StyleOf(ByVal row As Integer, ByVal col As Integer) As CellStyle
            Dim s As CellStyle = Nothing
            If _cellStyles.TryGetValue(CLng(row) * 100000L + col, s) Then Return s
            Return If(IsFixed(row, col), _styles.Fixed, _styles.Normal)
        End Function
#End Region

#Region "Excel"
        ''' <summary>Writes the visible cells to an Excel 2003 XML workbook (opened by Excel and LibreOffice).</summary>
        Public Sub SaveExcel(ByVal fileName As String, ByVal format As FileFormatEnum, ByVal flags As FileFlags)
            ' The format and flags arguments are ignored: an XML spreadsheet is always written,
            ' even under an .xls file name, whereas the library writes a true Excel workbook.
            Dim sb As New System.Text.StringBuilder()
            sb.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
            sb.AppendLine("<?mso-application progid=""Excel.Sheet""?>")
            sb.AppendLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
            sb.AppendLine("<Styles><Style ss:ID=""h""><Font ss:Bold=""1""/><Alignment ss:Horizontal=""Center"" ss:Vertical=""Center"" ss:WrapText=""1""/></Style></Styles>")
            Dim sheet As String = If(String.IsNullOrEmpty(Name), "Sheet1", Name)
            sb.AppendLine("<Worksheet ss:Name=""" & System.Security.SecurityElement.Escape(sheet) & """><Table>")
            Dim cols As New List(Of Integer)
            For c As Integer = 0 To _cols.Count - 1
                If _cols(c).Visible AndAlso _cols(c).Width <> 0 Then
                    cols.Add(c)
                    sb.AppendLine("<Column ss:Width=""" & _cols(c).WidthDisplay.ToString() & """/>")
                End If
            Next
            For r As Integer = 0 To _rows.Count - 1
                If Not _rows(r).Visible Then Continue For
                sb.Append("<Row>")
                For Each c As Integer In cols
                    Dim v As Object = _cells(r)(c)
                    Dim st As String = If(r < _rows.Fixed, " ss:StyleID=""h""", "")
                    If v Is Nothing OrElse v Is DBNull.Value Then
                        sb.Append("<Cell" & st & "/>")
                    ElseIf TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single OrElse TypeOf v Is Short Then
                        sb.Append("<Cell" & st & "><Data ss:Type=""Number"">" & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture) & "</Data></Cell>")
                    Else
                        sb.Append("<Cell" & st & "><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(CellText(r, c)) & "</Data></Cell>")
                    End If
                Next
                sb.AppendLine("</Row>")
            Next
            sb.AppendLine("</Table></Worksheet></Workbook>")
            IO.File.WriteAllText(fileName, sb.ToString(), New System.Text.UTF8Encoding(False))
        End Sub
#End Region

#Region "Display"
        Private _refreshPending As Boolean

        ''' <summary>Marks the display out of date; it is brought up to date once, after the current code has run.</summary>
        Friend Sub RefreshView()
            If _grid Is Nothing OrElse _cols Is Nothing OrElse _rows Is Nothing Then Return
            If _initializing > 0 OrElse _refreshing OrElse _refreshPending Then Return
            If IsHandleCreated Then
                _refreshPending = True
                BeginInvoke(New MethodInvoker(AddressOf ApplyView))
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ApplyView()
        End Sub

        Private Sub ApplyView()
            _refreshPending = False
            If _initializing > 0 OrElse _refreshing Then Return
            _refreshing = True
            Try
                If _grid.IsCurrentCellInEditMode Then _grid.CancelEdit()
                If _grid.ColumnCount <> _cols.Count Then
                    _grid.RowCount = 0
                    _grid.ColumnCount = _cols.Count
                End If
                Dim frozenCols As Integer = Math.Min(_cols.Count, _cols.Fixed + _cols.Frozen)
                For c As Integer = 0 To _cols.Count - 1
                    Dim gc As DataGridViewColumn = _grid.Columns(c)
                    Dim col As Column = _cols(c)
                    gc.SortMode = DataGridViewColumnSortMode.NotSortable
                    gc.Visible = col.Visible AndAlso col.Width <> 0
                    gc.Width = Math.Max(2, col.WidthDisplay)
                    gc.Frozen = c < frozenCols
                    gc.ReadOnly = c < _cols.Fixed
                Next
                If _grid.RowCount <> _rows.Count Then _grid.RowCount = _rows.Count
                For r As Integer = 0 To _rows.Count - 1
                    Dim gr As DataGridViewRow = _grid.Rows(r)
                    Dim h As Integer = If(_rows(r).Height > 0, _rows(r).Height, _rows.DefaultSize)
                    gr.Height = Math.Max(3, h)
                    gr.Visible = _rows(r).Visible
                    gr.Frozen = r < _rows.Fixed
                    gr.ReadOnly = r < _rows.Fixed
                Next
                _grid.ReadOnly = Not AllowEditing
                Dim ns As CellStyle = _styles.Normal
                If ns.Font IsNot Nothing Then _grid.DefaultCellStyle.Font = ns.Font
            Finally
                _refreshing = False
            End Try
            _grid.Invalidate()
        End Sub

        Private Sub InvalidateCell(ByVal row As Integer, ByVal col As Integer)
            If _initializing = 0 AndAlso row < _grid.RowCount AndAlso col < _grid.ColumnCount Then _grid.Invalidate()
        End Sub

        Private Sub Grid_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)
            If _refreshing OrElse e.Column.Index >= _cols.Count Then Return
            _refreshing = True
            Try
                _cols(e.Column.Index).Width = e.Column.Width
            Finally
                _refreshing = False
            End Try
        End Sub

        Private Sub Grid_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs)
            If e.RowIndex < _cells.Count AndAlso e.ColumnIndex < _cols.Count Then e.Value = CellText(e.RowIndex, e.ColumnIndex)
        End Sub

        Private Sub Grid_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            If Not AllowEditing OrElse IsFixed(e.RowIndex, e.ColumnIndex) Then e.Cancel = True
        End Sub

        Private Sub Grid_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs)
            Try
                SetCell(e.RowIndex, e.ColumnIndex, e.Value, True)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

        Private Shared Function ToFormat(ByVal a As TextAlignEnum, ByVal value As Object) As StringFormat
            Dim sf As New StringFormat()
            sf.Trimming = StringTrimming.EllipsisCharacter
            sf.LineAlignment = StringAlignment.Center
            Select Case a
                Case TextAlignEnum.LeftCenter : sf.Alignment = StringAlignment.Near
                Case TextAlignEnum.CenterCenter : sf.Alignment = StringAlignment.Center
                Case Else
                    ' General: numbers to the right, text to the left.
                    sf.Alignment = If(value IsNot Nothing AndAlso (TypeOf value Is Integer OrElse TypeOf value Is Double OrElse TypeOf value Is Decimal OrElse TypeOf value Is Long OrElse TypeOf value Is Single), StringAlignment.Far, StringAlignment.Near)
            End Select
            Return sf
        End Function

        ''' <summary>Paints each cell with its style; a merged block is painted as one cell.</summary>
        Private Sub Grid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            Dim r As Integer = e.RowIndex, c As Integer = e.ColumnIndex
            If r < 0 OrElse c < 0 OrElse r >= _rows.Count OrElse c >= _cols.Count Then Return
            Dim rng As CellRange = GetMergedRange(r, c)
            ' Rectangle of the whole block, worked out from the sizes of the cells around this one.
            Dim rect As Rectangle = e.CellBounds
            For k As Integer = rng.LeftCol To c - 1
                If _grid.Columns(k).Visible Then rect.X -= _grid.Columns(k).Width : rect.Width += _grid.Columns(k).Width
            Next
            For k As Integer = c + 1 To rng.RightCol
                If _grid.Columns(k).Visible Then rect.Width += _grid.Columns(k).Width
            Next
            For k As Integer = rng.TopRow To r - 1
                If _grid.Rows(k).Visible Then rect.Y -= _grid.Rows(k).Height : rect.Height += _grid.Rows(k).Height
            Next
            For k As Integer = r + 1 To rng.BottomRow
                If _grid.Rows(k).Visible Then rect.Height += _grid.Rows(k).Height
            Next
            Dim st As CellStyle = StyleOf(r, c)
            Dim selected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0 AndAlso Not IsFixed(r, c)
            Dim back As Color = If(selected, SystemColors.Highlight, If(st.BackColor.IsEmpty, If(IsFixed(r, c), SystemColors.Control, Color.White), st.BackColor))
            Dim fore As Color = If(selected, SystemColors.HighlightText, If(st.ForeColor.IsEmpty, Color.Black, st.ForeColor))
            Dim fnt As Font = If(st.Font, If(_styles.Normal.Font, _grid.DefaultCellStyle.Font))
            Dim align As TextAlignEnum = st.TextAlign
            If Not IsFixed(r, c) AndAlso st Is _styles.Normal AndAlso _cols(c).TextAlign <> TextAlignEnum.GeneralCenter Then align = _cols(c).TextAlign
            Dim g As Graphics = e.Graphics
            Dim oldClip As Region = g.Clip
            g.SetClip(e.CellBounds)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            Using sf As StringFormat = ToFormat(align, _cells(r)(c))
                Using tb As New SolidBrush(fore)
                    Dim tr As New RectangleF(rect.X + 2, rect.Y + 1, rect.Width - 4, rect.Height - 2)
                    g.DrawString(CellText(r, c), fnt, tb, tr, sf)
                End Using
            End Using
            Dim bc As Color = If(st.Border.Style = BorderStyleEnum.None, back, st.Border.Color)
            Using p As New Pen(bc)
                g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
            g.Clip = oldClip
            e.Handled = True
        End Sub
#End Region

    End Class

End Namespace

Namespace Global.C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None = 0
        Light3D = 2
    End Enum
End Namespace

Namespace Global.C1.C1FlexGrid
    ''' <summary>Names of cell style parts (only imported by the code).</summary>
    <Flags()> _
    Public Enum CellStyleFlags
        None = 0
    End Enum
End Namespace
