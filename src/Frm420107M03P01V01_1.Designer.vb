<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm420107M03P01V01_1
    Inherits Z01I01V01.Forms.BaseSubForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblUserNM = New System.Windows.Forms.Label()
        Me.lblMemberID = New System.Windows.Forms.Label()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.lblPGNM = New System.Windows.Forms.Label()
        Me.lblGroupNM = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbGroupNM = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.lblGroupCD = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.txtGroupCD = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.btnClose = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.FunctionButton()
        Me.btnUpdate = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.FunctionButton()
        CType(Me.lblGroupNM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGroupCD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGroupCD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblUserNM
        '
        Me.lblUserNM.AutoSize = True
        Me.lblUserNM.Location = New System.Drawing.Point(-2, 72)
        Me.lblUserNM.Name = "lblUserNM"
        Me.lblUserNM.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblUserNM.Size = New System.Drawing.Size(54, 15)
        Me.lblUserNM.TabIndex = 14
        Me.lblUserNM.Text = "ユーザー："
        '
        'lblMemberID
        '
        Me.lblMemberID.AutoSize = True
        Me.lblMemberID.Location = New System.Drawing.Point(-1, 31)
        Me.lblMemberID.Name = "lblMemberID"
        Me.lblMemberID.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblMemberID.Size = New System.Drawing.Size(49, 15)
        Me.lblMemberID.TabIndex = 13
        Me.lblMemberID.Text = "会員ID："
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Location = New System.Drawing.Point(-2, 52)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblGroup.Size = New System.Drawing.Size(52, 15)
        Me.lblGroup.TabIndex = 12
        Me.lblGroup.Text = "グループ："
        '
        'lblPGNM
        '
        Me.lblPGNM.AutoSize = True
        Me.lblPGNM.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPGNM.Location = New System.Drawing.Point(0, 0)
        Me.lblPGNM.Name = "lblPGNM"
        Me.lblPGNM.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblPGNM.Size = New System.Drawing.Size(207, 24)
        Me.lblPGNM.TabIndex = 11
        Me.lblPGNM.Text = "お届け先グループ設定"
        '
        'lblGroupNM
        '
        Me.lblGroupNM.AutoSize = True
        Me.lblGroupNM.Group = jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey.None
        Me.lblGroupNM.GuideText = Nothing
        Me.lblGroupNM.Location = New System.Drawing.Point(26, 141)
        Me.lblGroupNM.Name = "lblGroupNM"
        Me.lblGroupNM.Size = New System.Drawing.Size(99, 12)
        Me.lblGroupNM.TabIndex = 29
        Me.lblGroupNM.Text = "お届け先グループ名"
        Me.lblGroupNM.Value = "お届け先グループ名"
        '
        'cmbGroupNM
        '
        Me.cmbGroupNM.BackColor = System.Drawing.Color.White
        Me.cmbGroupNM.BgColor = System.Drawing.Color.White
        Me.cmbGroupNM.CanCustomilze = True
        Me.cmbGroupNM.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbGroupNM.FormattingEnabled = True
        Me.cmbGroupNM.Group = jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey.Self
        Me.cmbGroupNM.GuideText = Nothing
        Me.cmbGroupNM.IsRequired = False
        Me.cmbGroupNM.KBN_NAME = ""
        Me.cmbGroupNM.Location = New System.Drawing.Point(175, 141)
        Me.cmbGroupNM.MaxLength = 50
        Me.cmbGroupNM.Name = "cmbGroupNM"
        Me.cmbGroupNM.Size = New System.Drawing.Size(344, 20)
        Me.cmbGroupNM.TabIndex = 1
        Me.cmbGroupNM.Value = ""
        '
        'lblGroupCD
        '
        Me.lblGroupCD.AutoSize = True
        Me.lblGroupCD.Group = jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey.None
        Me.lblGroupCD.GuideText = Nothing
        Me.lblGroupCD.Location = New System.Drawing.Point(26, 109)
        Me.lblGroupCD.Name = "lblGroupCD"
        Me.lblGroupCD.Size = New System.Drawing.Size(114, 12)
        Me.lblGroupCD.TabIndex = 28
        Me.lblGroupCD.Text = "お届け先グループコード"
        Me.lblGroupCD.Value = "お届け先グループコード"
        '
        'txtGroupCD
        '
        Me.txtGroupCD.AllowSpace = False
        Me.txtGroupCD.BackColor = System.Drawing.Color.White
        Me.txtGroupCD.BgColor = System.Drawing.Color.White
        Me.txtGroupCD.CanCustomilze = True
        Me.txtGroupCD.FocusColor = System.Drawing.Color.LightBlue
        Me.txtGroupCD.Format = Nothing
        Me.txtGroupCD.Group = jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey.Self
        Me.txtGroupCD.GuideText = Nothing
        Me.txtGroupCD.HighLightText = True
        Me.txtGroupCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtGroupCD.IsRequired = False
        Me.txtGroupCD.LinkLabelControl = Nothing
        Me.txtGroupCD.Location = New System.Drawing.Point(175, 106)
        Me.txtGroupCD.MaxLength = 15
        Me.txtGroupCD.Name = "txtGroupCD"
        Me.txtGroupCD.Size = New System.Drawing.Size(203, 19)
        Me.txtGroupCD.TabIndex = 0
        Me.txtGroupCD.Value = ""
        '
        'btnClose
        '
        Me.btnClose.Assembly = ""
        Me.btnClose.CanCustomilze = True
        Me.btnClose.Group = jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey.None
        Me.btnClose.GuideText = Nothing
        Me.btnClose.Location = New System.Drawing.Point(426, 179)
        Me.btnClose.Method = ""
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Parameter = ""
        Me.btnClose.Size = New System.Drawing.Size(120, 45)
        Me.btnClose.TabIndex = 3
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "キャンセル"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Value = Nothing
        '
        'btnUpdate
        '
        Me.btnUpdate.Assembly = ""
        Me.btnUpdate.CanCustomilze = True
        Me.btnUpdate.Group = jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey.None
        Me.btnUpdate.GuideText = Nothing
        Me.btnUpdate.Location = New System.Drawing.Point(290, 179)
        Me.btnUpdate.Method = ""
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Parameter = ""
        Me.btnUpdate.Size = New System.Drawing.Size(120, 45)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.TabStop = False
        Me.btnUpdate.Text = "登録"
        Me.btnUpdate.UseVisualStyleBackColor = True
        Me.btnUpdate.Value = Nothing
        '
        'Frm420107M03P01V01_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 247)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.lblGroupNM)
        Me.Controls.Add(Me.cmbGroupNM)
        Me.Controls.Add(Me.lblGroupCD)
        Me.Controls.Add(Me.txtGroupCD)
        Me.Controls.Add(Me.lblUserNM)
        Me.Controls.Add(Me.lblMemberID)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.lblPGNM)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm420107M03P01V01_1"
        Me.Text = "お届け先グループ設定"
        CType(Me.lblGroupNM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGroupCD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGroupCD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUserNM As System.Windows.Forms.Label
    Friend WithEvents lblMemberID As System.Windows.Forms.Label
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents lblPGNM As System.Windows.Forms.Label
    Friend WithEvents lblGroupNM As Z01I01V01.Controls.LabelEx
    Friend WithEvents cmbGroupNM As Z01I01V01.Controls.DropDown
    Friend WithEvents lblGroupCD As Z01I01V01.Controls.LabelEx
    Friend WithEvents txtGroupCD As Z01I01V01.Controls.EditText
    Friend WithEvents btnClose As Z01I01V01.Controls.FunctionButton
    Friend WithEvents btnUpdate As Z01I01V01.Controls.FunctionButton
End Class
