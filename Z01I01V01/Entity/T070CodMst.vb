Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Entity
    ''' <summary>コードマスタ: the code lists, each named by its kind (code_kbn).</summary>
    Public NotInheritable Class T070CodMst
        ''' <summary>The codes of the kind that are in use, in their order.</summary>
        Public Shared Function GetCodeList(ByVal codeKbn As String) As DataTable
            Return DBHelper.Fill("SELECT code_no, code_ryaku_nm FROM T070CodMst WHERE code_kbn = @p0 AND use_kbn = '1' ORDER BY sort_no", codeKbn)
        End Function

        ''' <summary>Every code of the kind, in use or not, in their order.</summary>
        Public Shared Function GetCodeListAll(ByVal codeKbn As String) As DataTable
            Return DBHelper.Fill("SELECT code_no, code_ryaku_nm FROM T070CodMst WHERE code_kbn = @p0 ORDER BY sort_no", codeKbn)
        End Function
    End Class
End Namespace
