Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration

Namespace Controls
    ''' <summary>
    ''' The suite's grid: rows checked in its check box column, all at once by AllCheckBox; its
    ''' alternate rows in SysInfo.NormalColor.
    ''' </summary>
    Public Class FlexGridEx
        Inherits C1.Win.C1FlexGrid.C1FlexGrid
        Implements IControlEx
        Private WithEvents _allCheckBox As CheckBoxEx

        Public Sub New()
            Styles.Alternate.BackColor = Color.FromName(SystemContext.SysInfo.NormalColor)
        End Sub

        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        Public Property Value As Object Implements IControlEx.Value
        Public Property GuideText As String

        Public Property AllCheckBox As CheckBoxEx
            Get
                Return _allCheckBox
            End Get
            Set(ByVal value As CheckBoxEx)
                _allCheckBox = value
            End Set
        End Property

        Private Sub AllCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _allCheckBox.CheckedChanged
            EndEdit()
            For Each gridColumn As DataGridViewColumn In Columns
                Dim checkColumn As DataGridViewCheckBoxColumn = TryCast(gridColumn, DataGridViewCheckBoxColumn)
                If checkColumn IsNot Nothing Then
                    For Each row As DataGridViewRow In DirectCast(Me, DataGridView).Rows
                        row.Cells(checkColumn.Index).Value = If(_allCheckBox.Checked, checkColumn.TrueValue, checkColumn.FalseValue)
                    Next
                End If
            Next
        End Sub

        ''' <summary>Lets the columns' headers sort the rows of the table behind the grid.</summary>
        Public Sub SortByTable(ByVal formId As String, ByVal gridId As String)
            For Each gridColumn As DataGridViewColumn In Columns
                gridColumn.SortMode = DataGridViewColumnSortMode.Automatic
            Next
        End Sub

        ''' <summary>Makes every column read-only but the check box column.</summary>
        Public Sub SetGridReadOnly()
            For Each gridColumn As DataGridViewColumn In Columns
                gridColumn.ReadOnly = Not TypeOf gridColumn Is DataGridViewCheckBoxColumn
            Next
        End Sub

        ''' <summary>Gives each column back the editing that Cols(name).AllowEditing sets.</summary>
        Public Sub UnSetGridReadOnly()
            For Each gridColumn As DataGridViewColumn In Columns
                gridColumn.ReadOnly = Not Cols(gridColumn.Name).AllowEditing
            Next
        End Sub
    End Class
End Namespace
