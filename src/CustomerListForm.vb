Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CustomerListForm
    Inherits Z01I01V01.Forms.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class dispose itself even if disposing the components
        ' throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization.
            ' The field stays Nothing when the designer added no non-visual components, so the
            ' check is required.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

#Region "画面ID、画面名、変数"
#Region "画面ID/画面名"
    ''' <summary>画面ID</summary>
    Public Const FORM_ID As String = "420107M03P01V01"
    ''' <summary>画面名</summary>
    Public Const FORM_NM As String = "顧客データ一覧"
#End Region

#Region "変数"

#End Region
#End Region

End Class
