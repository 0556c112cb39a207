Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Entity
    ''' <summary>
    ''' The function buttons of each form, in their order: the caption (@1 a line break), the
    ''' method of the form it calls and the module of the suite it starts, with its parameter.
    ''' </summary>
    Public NotInheritable Class T070FncBtnMst
        Public Shared Function GetFunctionButtons(ByVal formId As String) As DataTable
            Return DBHelper.Fill("SELECT caption, method, assembly, parameter FROM T070FncBtnMst WHERE form_id = @p0 ORDER BY btn_no", formId)
        End Function
    End Class
End Namespace
