Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Entity
    ''' <summary>印刷ラベル設定マスタ: the print forms, with their report names in T070DefLdgShtMst.</summary>
    Public NotInheritable Class T070PrtLblCnfMst
        ''' <summary>The forms valid today and in use: comprint_no and report_type_nm.</summary>
        Public Shared Function SelectPrintNoDropDownItems() As DataTable
            Return DBHelper.Fill("SELECT DISTINCT rtrim(label.comprint_no) AS comprint_no, rep.report_type_nm" _
                & " FROM T070PrtLblCnfMst label LEFT JOIN T070DefLdgShtMst rep ON label.comprint_no = rep.comprint_no" _
                & " WHERE @p0 BETWEEN label.RcdAplSttYmd AND label.RcdAplTmtYmd AND label.use_kbn = '1'" _
                & " ORDER BY comprint_no", DateTime.Now.ToString("yyyyMMdd"))
        End Function
    End Class
End Namespace
