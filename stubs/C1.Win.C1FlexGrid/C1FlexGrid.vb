' Stand-in for the C1FlexGrid grid control, built on Windows Forms' DataGridView, with the members
' that the program's files call and set. Row 0 is the header row, as in the grid it stands in for.
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

''' <summary>
''' These enums keep only the values the program uses; C1FlexGrid's own AllowDraggingEnum also has
''' Rows and Both.
''' </summary>
Public Enum AllowDraggingEnum
    None
    Columns
End Enum

Public Enum KeyActionEnum
    None
    MoveAcross
End Enum

Public Enum ScrollFlags
    None
    AlwaysVisible
End Enum

''' <summary>
''' C1FlexGrid's SelectionModeEnum also has Cell, Row, Column and range modes, which this stub
''' lacks.
''' </summary>
Public Enum SelectionModeEnum
    [Default]
    ListBox
End Enum

Public Class C1FlexGrid
    Inherits DataGridView

    Private ReadOnly _cols As New Dictionary(Of String, Column)
    Private _columnInfo As String
    Private _styleInfo As String
    Private _allowDragging As AllowDraggingEnum
    Private _selectionMode As SelectionModeEnum

    Public Sub New()
        AllowUserToAddRows = False
        AllowUserToDeleteRows = False
        Rows = New RowCollection(Me)
        Styles = New CellStyleCollection(Me)
    End Sub

    Public Shadows ReadOnly Property Rows As RowCollection
    Public ReadOnly Property Styles As CellStyleCollection
    Public Property KeyActionEnter As KeyActionEnum
    Public Property ScrollOptions As ScrollFlags

    Public ReadOnly Property Cols(ByVal name As String) As Column
        Get
            Return _cols(name)
        End Get
    End Property

    ''' <summary>
    ''' The columns, one a line: name,caption,width and, where needed, check (a check box column
    ''' over "1" or "0") or hidden.
    ''' </summary>
    Public Property ColumnInfo As String
        Get
            Return _columnInfo
        End Get
        Set(ByVal value As String)
            _columnInfo = value
            _cols.Clear()
            Columns.Clear()
            For Each line As String In value.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim fields As String() = line.Trim().Split(","c)
                Dim gridColumn As DataGridViewColumn
                If fields.Contains("check") Then
                    gridColumn = New DataGridViewCheckBoxColumn With {.CellTemplate = New CheckCell, .TrueValue = "1", .FalseValue = "0"}
                Else
                    gridColumn = New DataGridViewTextBoxColumn
                End If
                gridColumn.Name = fields(0)
                gridColumn.DataPropertyName = fields(0)
                gridColumn.HeaderText = fields(1)
                gridColumn.Width = CInt(fields(2))
                gridColumn.Visible = Not fields.Contains("hidden")
                ' Header clicks never sort here, unlike C1FlexGrid, where AllowSorting by default
                ' lets a header click sort the column.
                gridColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                Columns.Add(gridColumn)
                _cols.Add(fields(0), New Column(gridColumn))
            Next
        End Set
    End Property

    ''' <summary>
    ''' The styles' colours as Name{BackColor:colour;}, for Alternate, Highlight and Fixed.
    ''' </summary>
    Public Property StyleInfo As String
        Get
            Return _styleInfo
        End Get
        Set(ByVal value As String)
            _styleInfo = value
            For Each styleMatch As Match In Regex.Matches(value, "(\w+)\{BackColor:([^;}]+);?\}")
                Dim style As CellStyle = CType(GetType(CellStyleCollection).GetProperty(styleMatch.Groups(1).Value).GetValue(Styles), CellStyle)
                style.BackColor = Color.FromName(styleMatch.Groups(2).Value.Trim())
            Next
        End Set
    End Property

    Public Property AllowDragging As AllowDraggingEnum
        Get
            Return _allowDragging
        End Get
        Set(ByVal value As AllowDraggingEnum)
            _allowDragging = value
            AllowUserToOrderColumns = value <> AllowDraggingEnum.None
        End Set
    End Property

    Public Shadows Property SelectionMode As SelectionModeEnum
        Get
            Return _selectionMode
        End Get
        Set(ByVal value As SelectionModeEnum)
            _selectionMode = value
            MultiSelect = value = SelectionModeEnum.ListBox
            MyBase.SelectionMode = If(value = SelectionModeEnum.ListBox, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
        End Set
    End Property

    Default Public Overloads Property Item(ByVal row As Integer, ByVal colName As String) As Object
        Get
            Return MyBase.Rows(row - 1).Cells(colName).Value
        End Get
        Set(ByVal value As Object)
            MyBase.Rows(row - 1).Cells(colName).Value = value
        End Set
    End Property

    ''' <summary>Selects a range of cells; a row of -1 leaves nothing selected.</summary>
    Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
        ClearSelection()
        For r As Integer = Math.Max(row, 1) To row2
            ' Columns count from 0 with no fixed column, unlike C1FlexGrid, whose default fixed
            ' column is col 0.
            For c As Integer = Math.Max(col, 0) To col2
                MyBase.Rows(r - 1).Cells(c).Selected = True
            Next
        Next
    End Sub

    ''' <summary>A column with a DataMap shows the labels of its codes.</summary>
    Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
        Dim map As IDictionary = _cols(Columns(e.ColumnIndex).Name).DataMap
        If map IsNot Nothing AndAlso e.Value IsNot Nothing AndAlso map.Contains(e.Value.ToString()) Then
            e.Value = map(e.Value.ToString())
            e.FormattingApplied = True
        End If
        MyBase.OnCellFormatting(e)
    End Sub

    ''' <summary>A label typed into a column with a DataMap is stored as its code.</summary>
    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex >= 0 Then
            Dim map As IDictionary = _cols(Columns(e.ColumnIndex).Name).DataMap
            Dim cell As DataGridViewCell = MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If map IsNot Nothing AndAlso cell.Value IsNot Nothing AndAlso Not map.Contains(cell.Value.ToString()) Then
                For Each entry As DictionaryEntry In map
                    If entry.Value.Equals(cell.Value) Then
                        cell.Value = entry.Key
                        Return
                    End If
                Next
            End If
        End If
        MyBase.OnCellValueChanged(e)
    End Sub

    Protected Overrides Sub OnCellContentClick(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellContentClick(e)
        ' A check box takes its new value at once, as in the grid this stands in for.
        If e.RowIndex >= 0 AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then
            EndEdit()
        End If
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter AndAlso KeyActionEnter = KeyActionEnum.MoveAcross Then
            Return ProcessTabKey(keyData)
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function
End Class

''' <summary>
''' A check box over the column's TrueValue and FalseValue in the data: its value is True or False.
''' </summary>
Friend Class CheckCell
    Inherits DataGridViewCheckBoxCell

    Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
        Return TrueValue.Equals(MyBase.GetValue(rowIndex))
    End Function

    Protected Overrides Function SetValue(ByVal rowIndex As Integer, ByVal value As Object) As Boolean
        Return MyBase.SetValue(rowIndex, If(True.Equals(value) OrElse TrueValue.Equals(value), TrueValue, FalseValue))
    End Function
End Class

Public Class Column
    Private ReadOnly _gridColumn As DataGridViewColumn
    Private _allowEditing As Boolean = True

    Friend Sub New(ByVal gridColumn As DataGridViewColumn)
        _gridColumn = gridColumn
    End Sub

    Public Property DataMap As IDictionary
    ''' <summary>
    ''' DataMap and ComboList are only stored, and the stub shows no drop-down list or ellipsis
    ''' button for them, unlike C1FlexGrid. OnCellFormatting still shows DataMap labels.
    ''' </summary>
    Public Property ComboList As String

    Public Property AllowEditing As Boolean
        Get
            Return _allowEditing
        End Get
        Set(ByVal value As Boolean)
            _allowEditing = value
            _gridColumn.ReadOnly = Not value
        End Set
    End Property
End Class

''' <summary>Row 0 is the header row, so Count is one more than the data rows.</summary>
Public Class RowCollection
    Private ReadOnly _grid As DataGridView

    Friend Sub New(ByVal grid As DataGridView)
        _grid = grid
    End Sub

    Public Property Count As Integer
        Get
            Return _grid.Rows.Count + 1
        End Get
        Set(ByVal value As Integer)
            If _grid.DataSource Is Nothing Then
                _grid.Rows.Clear()
                If value > 1 Then
                    _grid.Rows.Add(value - 1)
                End If
            End If
        End Set
    End Property

    Public Property DefaultSize As Integer
        Get
            Return _grid.RowTemplate.Height
        End Get
        Set(ByVal value As Integer)
            _grid.RowTemplate.Height = value
        End Set
    End Property
End Class

''' <summary>
''' Only three styles exist here. C1FlexGrid's collection also has Normal, Focus, Editor and other
''' built-in styles, and a StyleInfo naming one of them fails in this stub.
''' </summary>
Public Class CellStyleCollection
    Friend Sub New(ByVal grid As DataGridView)
        Alternate = New CellStyle(grid.AlternatingRowsDefaultCellStyle, False)
        Highlight = New CellStyle(grid.DefaultCellStyle, True)
        Fixed = New CellStyle(grid.ColumnHeadersDefaultCellStyle, False)
    End Sub

    Public ReadOnly Property Alternate As CellStyle
    Public ReadOnly Property Highlight As CellStyle
    Public ReadOnly Property Fixed As CellStyle
End Class

''' <summary>A style of the grid; the highlight style is the selection colour of the cells.</summary>
Public Class CellStyle
    Private ReadOnly _style As DataGridViewCellStyle
    Private ReadOnly _selection As Boolean

    Friend Sub New(ByVal style As DataGridViewCellStyle, ByVal selection As Boolean)
        _style = style
        _selection = selection
    End Sub

    Public Property BackColor As Color
        Get
            Return If(_selection, _style.SelectionBackColor, _style.BackColor)
        End Get
        Set(ByVal value As Color)
            If _selection Then
                _style.SelectionBackColor = value
            Else
                _style.BackColor = value
            End If
        End Set
    End Property
End Class
