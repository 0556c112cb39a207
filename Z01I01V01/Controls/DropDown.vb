Imports jp.pelrora.LabelPrintClient.Z01I01V01.Entity
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Controls
    ''' <summary>A drop-down list; its value is the code of the chosen item, "" for none.</summary>
    Public Class DropDown
        Inherits ComboBox
        Implements IControlEx

        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        Public Property Value As Object Implements IControlEx.Value
            Get
                ' Core.ReplaceNullValueAsString is given "" as the replacement for the chosen
                ' item's value.
                Return Core.ReplaceNullValueAsString(SelectedValue, String.Empty)
            End Get
            Set(ByVal value As Object)
                ' No value chooses the blank item, where there is one.
                SelectedIndex = -1
                ' A linear search comparing each item's ValueMember text to
                ' Convert.ToString(value), which is "" for Nothing; the first match wins, so a
                ' duplicate code selects the earlier item, and no match leaves SelectedIndex at
                ' -1. E.g. items blank, "01", "02" with value "02" gives index 2.
                For i As Integer = 0 To Items.Count - 1
                    If Core.ReplaceNullValueAsString(FilterItemOnProperty(Items(i), ValueMember), String.Empty) = Convert.ToString(value) Then
                        SelectedIndex = i
                        Exit For
                    End If
                Next
            End Set
        End Property
        Public Property BgColor As Color
        Public Property CanCustomilze As Boolean
        Public Property FocusColor As Color
        Public Property GuideText As String
        Public Property IsRequired As Boolean
        ''' <summary>The kind of the code list that SetItems(True) shows.</summary>
        Public Property KBN_NAME As String

        ''' <summary>
        ''' Binds by DropDownItem's property names "Text" and "Value"; setting DataSource replaces
        ''' whatever the list held before.
        ''' </summary>
        Public Sub SetItems(ByVal items As DropDownItems)
            DisplayMember = "Text"
            ValueMember = "Value"
            DataSource = items
        End Sub

        ''' <summary>Shows the code list named by KBN_NAME, a blank item first where blank is True.</summary>
        Public Sub SetItems(ByVal blank As Boolean)
            Dim items As New DropDownItems
            If blank Then
                ' The blank item has Nothing as its value and "" as its text.
                items.Add(Nothing, String.Empty)
            End If
            ' KBN_NAME must be set first. Only the code is trimmed, so a padded code_no still
            ' matches the text that Value is set to.
            For Each row As DataRow In T070CodMst.GetCodeList(KBN_NAME).Rows
                items.Add(DBHelper.GetString(row("code_no")).Trim(), DBHelper.GetString(row("code_ryaku_nm")))
            Next
            SetItems(items)
        End Sub
    End Class

    Public Class DropDownItem
        Public Property Value As String
        Public Property Text As String
    End Class

    Public Class DropDownItems
        Inherits List(Of DropDownItem)

        Public Overloads Sub Add(ByVal value As String, ByVal text As String)
            Add(New DropDownItem With {.Value = value, .Text = text})
        End Sub

        Public Function GetCollection() As List(Of DropDownItem)
            ' The list itself is returned, so changes to it are changes to these items.
            Return Me
        End Function
    End Class
End Namespace
