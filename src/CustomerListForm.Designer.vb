Partial Class CustomerListForm
    Inherits jp.pelrora.LabelPrintClient.Z01I01V01.Forms.BaseForm

    '''<summary>
    '''コンポーネント デザイナーにより必要です。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerListForm))
        Me.pnlHead = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CollapsePanel()
        Me.grpHead = New System.Windows.Forms.GroupBox()
        Me.txtYubinBango = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.MaskedEditText()
        Me.txtSearchKey = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblSearchKey = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.lblTodofuken = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbTodofuken = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.lblKokyaku = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.lblYubinBango = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.chkSyukasakiKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CheckBoxEx()
        Me.chkTodokeKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CheckBoxEx()
        Me.btnClear = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.FunctionButton()
        Me.btnSearch = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.FunctionButton()
        Me.chkGomi = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CheckBoxEx()
        Me.chklIraiKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CheckBoxEx()
        Me.txtBiko = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblBiko = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.txtTel = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblTel = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.txtJyusyo = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblJyusyo = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.txtKokyakuNM = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.grpDetail = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CollapseGroupBox()
        Me.txtFurikanaNM = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblFurikana = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.txtInlineNo = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblInlineNo = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.txtMail = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblMail = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.lblDaibikiKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbDaibikiKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.lblPayKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbPayKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.lblYubinKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbYubinKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.txtFaxNo = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.EditText()
        Me.lblFaxNo = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.rdoColdStorage = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.RadioButtonEx()
        Me.rdoChilled = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.RadioButtonEx()
        Me.rdoNoColdStorage = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.RadioButtonEx()
        Me.rdoNothing = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.RadioButtonEx()
        Me.lblColdKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.lblSyukaTimeZone = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbSyukaTimeZone = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.lblDeliveryTimeZone = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbDeliveryTimeZone = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.lblOkurijyoKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbOkurijyoKbn = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.lblMemberUser = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.cmbMemberUser = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.DropDown()
        Me.pnlGrid = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CollapsePanel()
        Me.lblRowCnt = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.lblSelectedCnt = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.LabelEx()
        Me.chkAll = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.CheckBoxEx()
        Me.frgGrid = New jp.pelrora.LabelPrintClient.Z01I01V01.Controls.FlexGridEx()
        Me.pnlHead.SuspendLayout()
        Me.grpHead.SuspendLayout()
        CType(Me.txtSearchKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSearchKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTodofuken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblKokyaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblYubinBango, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnClear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBiko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBiko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJyusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblJyusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKokyakuNM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDetail.SuspendLayout()
        CType(Me.txtFurikanaNM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFurikana, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInlineNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInlineNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDaibikiKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPayKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblYubinKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaxNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFaxNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblColdKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSyukaTimeZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDeliveryTimeZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOkurijyoKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMemberUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        CType(Me.frgGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRowCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSelectedCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHead
        '
        Me.pnlHead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlHead.AutoScroll = True
        Me.pnlHead.Controls.Add(Me.grpHead)
        Me.pnlHead.Controls.Add(Me.grpDetail)
        Me.pnlHead.Controls.Add(Me.pnlGrid)
        Me.pnlHead.Location = New System.Drawing.Point(0, 193)
        Me.pnlHead.Name = "pnlHead"
        Me.pnlHead.Size = New System.Drawing.Size(1014, 494)
        Me.pnlHead.TabIndex = 0
        '
        'grpHead
        '
        Me.grpHead.Controls.Add(Me.txtYubinBango)
        Me.grpHead.Controls.Add(Me.txtSearchKey)
        Me.grpHead.Controls.Add(Me.lblSearchKey)
        Me.grpHead.Controls.Add(Me.lblTodofuken)
        Me.grpHead.Controls.Add(Me.cmbTodofuken)
        Me.grpHead.Controls.Add(Me.lblKokyaku)
        Me.grpHead.Controls.Add(Me.lblYubinBango)
        Me.grpHead.Controls.Add(Me.chkSyukasakiKbn)
        Me.grpHead.Controls.Add(Me.chkTodokeKbn)
        Me.grpHead.Controls.Add(Me.btnClear)
        Me.grpHead.Controls.Add(Me.btnSearch)
        Me.grpHead.Controls.Add(Me.chkGomi)
        Me.grpHead.Controls.Add(Me.chklIraiKbn)
        Me.grpHead.Controls.Add(Me.txtBiko)
        Me.grpHead.Controls.Add(Me.lblBiko)
        Me.grpHead.Controls.Add(Me.txtTel)
        Me.grpHead.Controls.Add(Me.lblTel)
        Me.grpHead.Controls.Add(Me.txtJyusyo)
        Me.grpHead.Controls.Add(Me.lblJyusyo)
        Me.grpHead.Controls.Add(Me.txtKokyakuNM)
        Me.grpHead.Location = New System.Drawing.Point(4, 4)
        Me.grpHead.Name = "grpHead"
        Me.grpHead.Size = New System.Drawing.Size(1005, 94)
        Me.grpHead.TabIndex = 1
        Me.grpHead.TabStop = False
        Me.grpHead.Text = "検索条件"
        '
        'txtYubinBango
        '
        Me.txtYubinBango.BackColor = System.Drawing.Color.White
        Me.txtYubinBango.BgColor = System.Drawing.Color.White
        Me.txtYubinBango.CanCustomilze = True
        Me.txtYubinBango.FocusColor = System.Drawing.Color.LightBlue
        Me.txtYubinBango.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtYubinBango.GuideText = Nothing
        Me.txtYubinBango.HighLightText = True
        Me.txtYubinBango.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYubinBango.IsRequired = False
        Me.txtYubinBango.Location = New System.Drawing.Point(317, 41)
        Me.txtYubinBango.Mask = "000-0000"
        Me.txtYubinBango.Name = "txtYubinBango"
        Me.txtYubinBango.Size = New System.Drawing.Size(70, 19)
        Me.txtYubinBango.TabIndex = 4
        Me.txtYubinBango.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.txtYubinBango.Value = "___-____"
        '
        'txtSearchKey
        '
        Me.txtSearchKey.AllowSpace = False
        Me.txtSearchKey.BackColor = System.Drawing.Color.White
        Me.txtSearchKey.BgColor = System.Drawing.Color.White
        Me.txtSearchKey.CanCustomilze = True
        Me.txtSearchKey.FocusColor = System.Drawing.Color.LightBlue
        Me.txtSearchKey.Format = Nothing
        Me.txtSearchKey.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtSearchKey.GuideText = Nothing
        Me.txtSearchKey.HighLightText = True
        Me.txtSearchKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSearchKey.IsRequired = False
        Me.txtSearchKey.LinkLabelControl = Nothing
        Me.txtSearchKey.Location = New System.Drawing.Point(276, 65)
        Me.txtSearchKey.MaxLength = 15
        Me.txtSearchKey.Name = "txtSearchKey"
        Me.txtSearchKey.Size = New System.Drawing.Size(159, 19)
        Me.txtSearchKey.TabIndex = 8
        Me.txtSearchKey.Value = ""
        '
        'lblSearchKey
        '
        Me.lblSearchKey.AutoSize = True
        Me.lblSearchKey.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblSearchKey.GuideText = Nothing
        Me.lblSearchKey.Location = New System.Drawing.Point(207, 67)
        Me.lblSearchKey.Name = "lblSearchKey"
        Me.lblSearchKey.Size = New System.Drawing.Size(56, 12)
        Me.lblSearchKey.TabIndex = 24
        Me.lblSearchKey.Text = "顧客コード"
        Me.lblSearchKey.Value = "顧客コード"
        '
        'lblTodofuken
        '
        Me.lblTodofuken.AutoSize = True
        Me.lblTodofuken.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblTodofuken.GuideText = Nothing
        Me.lblTodofuken.Location = New System.Drawing.Point(427, 45)
        Me.lblTodofuken.Name = "lblTodofuken"
        Me.lblTodofuken.Size = New System.Drawing.Size(53, 12)
        Me.lblTodofuken.TabIndex = 25
        Me.lblTodofuken.Text = "都道府県"
        Me.lblTodofuken.Value = "都道府県"
        '
        'cmbTodofuken
        '
        Me.cmbTodofuken.BackColor = System.Drawing.Color.White
        Me.cmbTodofuken.BgColor = System.Drawing.Color.White
        Me.cmbTodofuken.CanCustomilze = True
        Me.cmbTodofuken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTodofuken.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbTodofuken.FormattingEnabled = True
        Me.cmbTodofuken.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbTodofuken.GuideText = Nothing
        Me.cmbTodofuken.IsRequired = False
        Me.cmbTodofuken.KBN_NAME = "都道府県区分"
        Me.cmbTodofuken.Location = New System.Drawing.Point(498, 41)
        Me.cmbTodofuken.Name = "cmbTodofuken"
        Me.cmbTodofuken.Size = New System.Drawing.Size(85, 20)
        Me.cmbTodofuken.TabIndex = 5
        Me.cmbTodofuken.Value = ""
        '
        'lblKokyaku
        '
        Me.lblKokyaku.AutoSize = True
        Me.lblKokyaku.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblKokyaku.GuideText = Nothing
        Me.lblKokyaku.Location = New System.Drawing.Point(15, 45)
        Me.lblKokyaku.Name = "lblKokyaku"
        Me.lblKokyaku.Size = New System.Drawing.Size(41, 12)
        Me.lblKokyaku.TabIndex = 0
        Me.lblKokyaku.Text = "顧客名"
        Me.lblKokyaku.Value = "顧客名"
        '
        'lblYubinBango
        '
        Me.lblYubinBango.AutoSize = True
        Me.lblYubinBango.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblYubinBango.GuideText = Nothing
        Me.lblYubinBango.Location = New System.Drawing.Point(257, 45)
        Me.lblYubinBango.Name = "lblYubinBango"
        Me.lblYubinBango.Size = New System.Drawing.Size(53, 12)
        Me.lblYubinBango.TabIndex = 10
        Me.lblYubinBango.Text = "郵便番号"
        Me.lblYubinBango.Value = "郵便番号"
        '
        'chkSyukasakiKbn
        '
        Me.chkSyukasakiKbn.AutoSize = True
        Me.chkSyukasakiKbn.CanCustomilze = True
        Me.chkSyukasakiKbn.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.chkSyukasakiKbn.GuideText = Nothing
        Me.chkSyukasakiKbn.Location = New System.Drawing.Point(329, 20)
        Me.chkSyukasakiKbn.Name = "chkSyukasakiKbn"
        Me.chkSyukasakiKbn.Size = New System.Drawing.Size(84, 16)
        Me.chkSyukasakiKbn.TabIndex = 2
        Me.chkSyukasakiKbn.Text = "集荷先種別"
        Me.chkSyukasakiKbn.UseVisualStyleBackColor = True
        Me.chkSyukasakiKbn.Value = False
        '
        'chkTodokeKbn
        '
        Me.chkTodokeKbn.AutoSize = True
        Me.chkTodokeKbn.CanCustomilze = True
        Me.chkTodokeKbn.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.chkTodokeKbn.GuideText = Nothing
        Me.chkTodokeKbn.Location = New System.Drawing.Point(173, 20)
        Me.chkTodokeKbn.Name = "chkTodokeKbn"
        Me.chkTodokeKbn.Size = New System.Drawing.Size(92, 16)
        Me.chkTodokeKbn.TabIndex = 1
        Me.chkTodokeKbn.Text = "お届け先種別"
        Me.chkTodokeKbn.UseVisualStyleBackColor = True
        Me.chkTodokeKbn.Value = False
        '
        'btnClear
        '
        Me.btnClear.Assembly = ""
        Me.btnClear.CanCustomilze = True
        Me.btnClear.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.btnClear.GuideText = Nothing
        Me.btnClear.Location = New System.Drawing.Point(823, 24)
        Me.btnClear.Method = ""
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Parameter = ""
        Me.btnClear.Size = New System.Drawing.Size(75, 45)
        Me.btnClear.TabIndex = 101
        Me.btnClear.TabStop = False
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = True
        Me.btnClear.Value = Nothing
        '
        'btnSearch
        '
        Me.btnSearch.Assembly = ""
        Me.btnSearch.CanCustomilze = True
        Me.btnSearch.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.btnSearch.GuideText = Nothing
        Me.btnSearch.Location = New System.Drawing.Point(905, 24)
        Me.btnSearch.Method = ""
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Parameter = ""
        Me.btnSearch.Size = New System.Drawing.Size(75, 45)
        Me.btnSearch.TabIndex = 100
        Me.btnSearch.TabStop = False
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        Me.btnSearch.Value = Nothing
        '
        'chkGomi
        '
        Me.chkGomi.AutoSize = True
        Me.chkGomi.CanCustomilze = True
        Me.chkGomi.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.chkGomi.GuideText = Nothing
        Me.chkGomi.Location = New System.Drawing.Point(739, 67)
        Me.chkGomi.Name = "chkGomi"
        Me.chkGomi.Size = New System.Drawing.Size(76, 16)
        Me.chkGomi.TabIndex = 10
        Me.chkGomi.Text = "ゴミ箱表示"
        Me.chkGomi.UseVisualStyleBackColor = True
        Me.chkGomi.Value = False
        '
        'chklIraiKbn
        '
        Me.chklIraiKbn.AutoSize = True
        Me.chklIraiKbn.CanCustomilze = True
        Me.chklIraiKbn.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.chklIraiKbn.GuideText = Nothing
        Me.chklIraiKbn.Location = New System.Drawing.Point(16, 20)
        Me.chklIraiKbn.Name = "chklIraiKbn"
        Me.chklIraiKbn.Size = New System.Drawing.Size(93, 16)
        Me.chklIraiKbn.TabIndex = 0
        Me.chklIraiKbn.Text = "ご依頼主種別"
        Me.chklIraiKbn.UseVisualStyleBackColor = True
        Me.chklIraiKbn.Value = False
        '
        'txtBiko
        '
        Me.txtBiko.AllowSpace = False
        Me.txtBiko.BackColor = System.Drawing.Color.White
        Me.txtBiko.BgColor = System.Drawing.Color.White
        Me.txtBiko.CanCustomilze = True
        Me.txtBiko.FocusColor = System.Drawing.Color.LightBlue
        Me.txtBiko.Format = Nothing
        Me.txtBiko.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtBiko.GuideText = Nothing
        Me.txtBiko.HighLightText = True
        Me.txtBiko.IsRequired = False
        Me.txtBiko.LinkLabelControl = Nothing
        Me.txtBiko.Location = New System.Drawing.Point(546, 65)
        Me.txtBiko.Name = "txtBiko"
        Me.txtBiko.Size = New System.Drawing.Size(180, 19)
        Me.txtBiko.TabIndex = 9
        Me.txtBiko.Value = ""
        '
        'lblBiko
        '
        Me.lblBiko.AutoSize = True
        Me.lblBiko.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblBiko.GuideText = Nothing
        Me.lblBiko.Location = New System.Drawing.Point(455, 67)
        Me.lblBiko.Name = "lblBiko"
        Me.lblBiko.Size = New System.Drawing.Size(53, 12)
        Me.lblBiko.TabIndex = 17
        Me.lblBiko.Text = "顧客備考"
        Me.lblBiko.Value = "顧客備考"
        '
        'txtTel
        '
        Me.txtTel.AllowSpace = False
        Me.txtTel.BackColor = System.Drawing.Color.White
        Me.txtTel.BgColor = System.Drawing.Color.White
        Me.txtTel.CanCustomilze = True
        Me.txtTel.FocusColor = System.Drawing.Color.LightBlue
        Me.txtTel.Format = Nothing
        Me.txtTel.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtTel.GuideText = Nothing
        Me.txtTel.HighLightText = True
        Me.txtTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel.IsRequired = False
        Me.txtTel.LinkLabelControl = Nothing
        Me.txtTel.Location = New System.Drawing.Point(87, 65)
        Me.txtTel.MaxLength = 20
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(100, 19)
        Me.txtTel.TabIndex = 7
        Me.txtTel.Tag = "Tel"
        Me.txtTel.Value = ""
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblTel.GuideText = Nothing
        Me.lblTel.Location = New System.Drawing.Point(14, 67)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(53, 12)
        Me.lblTel.TabIndex = 14
        Me.lblTel.Text = "電話番号"
        Me.lblTel.Value = "電話番号"
        '
        'txtJyusyo
        '
        Me.txtJyusyo.AllowSpace = False
        Me.txtJyusyo.BackColor = System.Drawing.Color.White
        Me.txtJyusyo.BgColor = System.Drawing.Color.White
        Me.txtJyusyo.CanCustomilze = True
        Me.txtJyusyo.FocusColor = System.Drawing.Color.LightBlue
        Me.txtJyusyo.Format = Nothing
        Me.txtJyusyo.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtJyusyo.GuideText = Nothing
        Me.txtJyusyo.HighLightText = True
        Me.txtJyusyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJyusyo.IsRequired = False
        Me.txtJyusyo.LinkLabelControl = Nothing
        Me.txtJyusyo.Location = New System.Drawing.Point(650, 41)
        Me.txtJyusyo.MaxLength = 150
        Me.txtJyusyo.Name = "txtJyusyo"
        Me.txtJyusyo.Size = New System.Drawing.Size(163, 19)
        Me.txtJyusyo.TabIndex = 6
        Me.txtJyusyo.Value = ""
        '
        'lblJyusyo
        '
        Me.lblJyusyo.AutoSize = True
        Me.lblJyusyo.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblJyusyo.GuideText = Nothing
        Me.lblJyusyo.Location = New System.Drawing.Point(607, 45)
        Me.lblJyusyo.Name = "lblJyusyo"
        Me.lblJyusyo.Size = New System.Drawing.Size(29, 12)
        Me.lblJyusyo.TabIndex = 12
        Me.lblJyusyo.Text = "住所"
        Me.lblJyusyo.Value = "住所"
        '
        'txtKokyakuNM
        '
        Me.txtKokyakuNM.AllowSpace = False
        Me.txtKokyakuNM.BackColor = System.Drawing.Color.White
        Me.txtKokyakuNM.BgColor = System.Drawing.Color.White
        Me.txtKokyakuNM.CanCustomilze = True
        Me.txtKokyakuNM.FocusColor = System.Drawing.Color.LightBlue
        Me.txtKokyakuNM.Format = Nothing
        Me.txtKokyakuNM.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtKokyakuNM.GuideText = Nothing
        Me.txtKokyakuNM.HighLightText = True
        Me.txtKokyakuNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKokyakuNM.IsRequired = False
        Me.txtKokyakuNM.LinkLabelControl = Nothing
        Me.txtKokyakuNM.Location = New System.Drawing.Point(86, 41)
        Me.txtKokyakuNM.MaxLength = 100
        Me.txtKokyakuNM.Name = "txtKokyakuNM"
        Me.txtKokyakuNM.Size = New System.Drawing.Size(139, 19)
        Me.txtKokyakuNM.TabIndex = 3
        Me.txtKokyakuNM.Value = ""
        '
        'grpDetail
        '
        Me.grpDetail.Caption = "詳細条件"
        Me.grpDetail.Controls.Add(Me.txtFurikanaNM)
        Me.grpDetail.Controls.Add(Me.lblFurikana)
        Me.grpDetail.Controls.Add(Me.txtInlineNo)
        Me.grpDetail.Controls.Add(Me.lblInlineNo)
        Me.grpDetail.Controls.Add(Me.txtMail)
        Me.grpDetail.Controls.Add(Me.lblMail)
        Me.grpDetail.Controls.Add(Me.lblDaibikiKbn)
        Me.grpDetail.Controls.Add(Me.cmbDaibikiKbn)
        Me.grpDetail.Controls.Add(Me.lblPayKbn)
        Me.grpDetail.Controls.Add(Me.cmbPayKbn)
        Me.grpDetail.Controls.Add(Me.lblYubinKbn)
        Me.grpDetail.Controls.Add(Me.cmbYubinKbn)
        Me.grpDetail.Controls.Add(Me.txtFaxNo)
        Me.grpDetail.Controls.Add(Me.lblFaxNo)
        Me.grpDetail.Controls.Add(Me.rdoColdStorage)
        Me.grpDetail.Controls.Add(Me.rdoChilled)
        Me.grpDetail.Controls.Add(Me.rdoNoColdStorage)
        Me.grpDetail.Controls.Add(Me.rdoNothing)
        Me.grpDetail.Controls.Add(Me.lblColdKbn)
        Me.grpDetail.Controls.Add(Me.lblSyukaTimeZone)
        Me.grpDetail.Controls.Add(Me.cmbSyukaTimeZone)
        Me.grpDetail.Controls.Add(Me.lblDeliveryTimeZone)
        Me.grpDetail.Controls.Add(Me.cmbDeliveryTimeZone)
        Me.grpDetail.Controls.Add(Me.lblOkurijyoKbn)
        Me.grpDetail.Controls.Add(Me.cmbOkurijyoKbn)
        Me.grpDetail.Controls.Add(Me.lblMemberUser)
        Me.grpDetail.Controls.Add(Me.cmbMemberUser)
        Me.grpDetail.Location = New System.Drawing.Point(4, 104)
        Me.grpDetail.Name = "grpDetail"
        Me.grpDetail.Parallel_ID = 0
        Me.grpDetail.Size = New System.Drawing.Size(1005, 113)
        Me.grpDetail.TabIndex = 2
        '
        'txtFurikanaNM
        '
        Me.txtFurikanaNM.AllowSpace = False
        Me.txtFurikanaNM.BackColor = System.Drawing.Color.White
        Me.txtFurikanaNM.BgColor = System.Drawing.Color.White
        Me.txtFurikanaNM.CanCustomilze = True
        Me.txtFurikanaNM.FocusColor = System.Drawing.Color.LightBlue
        Me.txtFurikanaNM.Format = Nothing
        Me.txtFurikanaNM.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtFurikanaNM.GuideText = Nothing
        Me.txtFurikanaNM.HighLightText = True
        Me.txtFurikanaNM.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFurikanaNM.IsRequired = False
        Me.txtFurikanaNM.LinkLabelControl = Nothing
        Me.txtFurikanaNM.Location = New System.Drawing.Point(87, 20)
        Me.txtFurikanaNM.MaxLength = 120
        Me.txtFurikanaNM.Name = "txtFurikanaNM"
        Me.txtFurikanaNM.Size = New System.Drawing.Size(178, 19)
        Me.txtFurikanaNM.TabIndex = 11
        Me.txtFurikanaNM.Value = ""
        '
        'lblFurikana
        '
        Me.lblFurikana.AutoSize = True
        Me.lblFurikana.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblFurikana.GuideText = Nothing
        Me.lblFurikana.Location = New System.Drawing.Point(14, 22)
        Me.lblFurikana.Name = "lblFurikana"
        Me.lblFurikana.Size = New System.Drawing.Size(40, 12)
        Me.lblFurikana.TabIndex = 23
        Me.lblFurikana.Text = "フリガナ"
        Me.lblFurikana.Value = "フリガナ"
        '
        'txtInlineNo
        '
        Me.txtInlineNo.AllowSpace = False
        Me.txtInlineNo.BackColor = System.Drawing.Color.White
        Me.txtInlineNo.BgColor = System.Drawing.Color.White
        Me.txtInlineNo.CanCustomilze = True
        Me.txtInlineNo.FocusColor = System.Drawing.Color.LightBlue
        Me.txtInlineNo.Format = Nothing
        Me.txtInlineNo.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtInlineNo.GuideText = Nothing
        Me.txtInlineNo.HighLightText = True
        Me.txtInlineNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtInlineNo.IsRequired = False
        Me.txtInlineNo.LinkLabelControl = Nothing
        Me.txtInlineNo.Location = New System.Drawing.Point(626, 20)
        Me.txtInlineNo.MaxLength = 6
        Me.txtInlineNo.Name = "txtInlineNo"
        Me.txtInlineNo.Size = New System.Drawing.Size(151, 19)
        Me.txtInlineNo.TabIndex = 13
        Me.txtInlineNo.Tag = "S9"
        Me.txtInlineNo.Value = ""
        '
        'lblInlineNo
        '
        Me.lblInlineNo.AutoSize = True
        Me.lblInlineNo.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblInlineNo.GuideText = Nothing
        Me.lblInlineNo.Location = New System.Drawing.Point(550, 22)
        Me.lblInlineNo.Name = "lblInlineNo"
        Me.lblInlineNo.Size = New System.Drawing.Size(53, 12)
        Me.lblInlineNo.TabIndex = 27
        Me.lblInlineNo.Text = "内線番号"
        Me.lblInlineNo.Value = "内線番号"
        '
        'txtMail
        '
        Me.txtMail.AllowSpace = False
        Me.txtMail.BackColor = System.Drawing.Color.White
        Me.txtMail.BgColor = System.Drawing.Color.White
        Me.txtMail.CanCustomilze = True
        Me.txtMail.FocusColor = System.Drawing.Color.LightBlue
        Me.txtMail.Format = Nothing
        Me.txtMail.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtMail.GuideText = Nothing
        Me.txtMail.HighLightText = True
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMail.IsRequired = False
        Me.txtMail.LinkLabelControl = Nothing
        Me.txtMail.Location = New System.Drawing.Point(374, 20)
        Me.txtMail.MaxLength = 100
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(151, 19)
        Me.txtMail.TabIndex = 12
        Me.txtMail.Tag = "Aa9S"
        Me.txtMail.Value = ""
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblMail.GuideText = Nothing
        Me.lblMail.Location = New System.Drawing.Point(297, 22)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(69, 12)
        Me.lblMail.TabIndex = 25
        Me.lblMail.Text = "メールアドレス"
        Me.lblMail.Value = "メールアドレス"
        '
        'lblDaibikiKbn
        '
        Me.lblDaibikiKbn.AutoSize = True
        Me.lblDaibikiKbn.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblDaibikiKbn.GuideText = Nothing
        Me.lblDaibikiKbn.Location = New System.Drawing.Point(798, 46)
        Me.lblDaibikiKbn.Name = "lblDaibikiKbn"
        Me.lblDaibikiKbn.Size = New System.Drawing.Size(53, 12)
        Me.lblDaibikiKbn.TabIndex = 36
        Me.lblDaibikiKbn.Text = "代引種別"
        Me.lblDaibikiKbn.Value = "代引種別"
        Me.lblDaibikiKbn.Visible = False
        '
        'cmbDaibikiKbn
        '
        Me.cmbDaibikiKbn.BackColor = System.Drawing.Color.White
        Me.cmbDaibikiKbn.BgColor = System.Drawing.Color.White
        Me.cmbDaibikiKbn.CanCustomilze = True
        Me.cmbDaibikiKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDaibikiKbn.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbDaibikiKbn.FormattingEnabled = True
        Me.cmbDaibikiKbn.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbDaibikiKbn.GuideText = Nothing
        Me.cmbDaibikiKbn.IsRequired = False
        Me.cmbDaibikiKbn.KBN_NAME = "代引種別"
        Me.cmbDaibikiKbn.Location = New System.Drawing.Point(874, 42)
        Me.cmbDaibikiKbn.Name = "cmbDaibikiKbn"
        Me.cmbDaibikiKbn.Size = New System.Drawing.Size(110, 20)
        Me.cmbDaibikiKbn.TabIndex = 21
        Me.cmbDaibikiKbn.Value = ""
        Me.cmbDaibikiKbn.Visible = False
        '
        'lblPayKbn
        '
        Me.lblPayKbn.AutoSize = True
        Me.lblPayKbn.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblPayKbn.GuideText = Nothing
        Me.lblPayKbn.Location = New System.Drawing.Point(550, 46)
        Me.lblPayKbn.Name = "lblPayKbn"
        Me.lblPayKbn.Size = New System.Drawing.Size(89, 12)
        Me.lblPayKbn.TabIndex = 34
        Me.lblPayKbn.Text = "元／着払／代引"
        Me.lblPayKbn.Value = "元／着払／代引"
        '
        'cmbPayKbn
        '
        Me.cmbPayKbn.BackColor = System.Drawing.Color.White
        Me.cmbPayKbn.BgColor = System.Drawing.Color.White
        Me.cmbPayKbn.CanCustomilze = True
        Me.cmbPayKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayKbn.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbPayKbn.FormattingEnabled = True
        Me.cmbPayKbn.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbPayKbn.GuideText = Nothing
        Me.cmbPayKbn.IsRequired = False
        Me.cmbPayKbn.KBN_NAME = "元／着払い種別"
        Me.cmbPayKbn.Location = New System.Drawing.Point(662, 42)
        Me.cmbPayKbn.Name = "cmbPayKbn"
        Me.cmbPayKbn.Size = New System.Drawing.Size(115, 20)
        Me.cmbPayKbn.TabIndex = 20
        Me.cmbPayKbn.Value = ""
        '
        'lblYubinKbn
        '
        Me.lblYubinKbn.AutoSize = True
        Me.lblYubinKbn.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblYubinKbn.GuideText = Nothing
        Me.lblYubinKbn.Location = New System.Drawing.Point(14, 46)
        Me.lblYubinKbn.Name = "lblYubinKbn"
        Me.lblYubinKbn.Size = New System.Drawing.Size(53, 12)
        Me.lblYubinKbn.TabIndex = 32
        Me.lblYubinKbn.Text = "郵便種別"
        Me.lblYubinKbn.Value = "郵便種別"
        '
        'cmbYubinKbn
        '
        Me.cmbYubinKbn.BackColor = System.Drawing.Color.White
        Me.cmbYubinKbn.BgColor = System.Drawing.Color.White
        Me.cmbYubinKbn.CanCustomilze = True
        Me.cmbYubinKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYubinKbn.DropDownWidth = 120
        Me.cmbYubinKbn.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbYubinKbn.FormattingEnabled = True
        Me.cmbYubinKbn.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbYubinKbn.GuideText = Nothing
        Me.cmbYubinKbn.IsRequired = False
        Me.cmbYubinKbn.KBN_NAME = "郵便種別"
        Me.cmbYubinKbn.Location = New System.Drawing.Point(87, 42)
        Me.cmbYubinKbn.Name = "cmbYubinKbn"
        Me.cmbYubinKbn.Size = New System.Drawing.Size(120, 20)
        Me.cmbYubinKbn.TabIndex = 15
        Me.cmbYubinKbn.Value = ""
        '
        'txtFaxNo
        '
        Me.txtFaxNo.AllowSpace = False
        Me.txtFaxNo.BackColor = System.Drawing.Color.White
        Me.txtFaxNo.BgColor = System.Drawing.Color.White
        Me.txtFaxNo.CanCustomilze = True
        Me.txtFaxNo.FocusColor = System.Drawing.Color.LightBlue
        Me.txtFaxNo.Format = Nothing
        Me.txtFaxNo.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.txtFaxNo.GuideText = Nothing
        Me.txtFaxNo.HighLightText = True
        Me.txtFaxNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFaxNo.IsRequired = False
        Me.txtFaxNo.LinkLabelControl = Nothing
        Me.txtFaxNo.Location = New System.Drawing.Point(874, 20)
        Me.txtFaxNo.MaxLength = 20
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(110, 19)
        Me.txtFaxNo.TabIndex = 14
        Me.txtFaxNo.Tag = "Tel"
        Me.txtFaxNo.Value = ""
        '
        'lblFaxNo
        '
        Me.lblFaxNo.AutoSize = True
        Me.lblFaxNo.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblFaxNo.GuideText = Nothing
        Me.lblFaxNo.Location = New System.Drawing.Point(798, 22)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(51, 12)
        Me.lblFaxNo.TabIndex = 29
        Me.lblFaxNo.Text = "FAX番号"
        Me.lblFaxNo.Value = "FAX番号"
        '
        'rdoColdStorage
        '
        Me.rdoColdStorage.AutoSize = True
        Me.rdoColdStorage.CanCustomilze = True
        Me.rdoColdStorage.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.rdoColdStorage.GuideText = Nothing
        Me.rdoColdStorage.Location = New System.Drawing.Point(473, 44)
        Me.rdoColdStorage.Name = "rdoColdStorage"
        Me.rdoColdStorage.Size = New System.Drawing.Size(47, 16)
        Me.rdoColdStorage.TabIndex = 19
        Me.rdoColdStorage.Text = "冷凍"
        Me.rdoColdStorage.UseVisualStyleBackColor = True
        Me.rdoColdStorage.Value = False
        '
        'rdoChilled
        '
        Me.rdoChilled.AutoSize = True
        Me.rdoChilled.CanCustomilze = True
        Me.rdoChilled.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.rdoChilled.GuideText = Nothing
        Me.rdoChilled.Location = New System.Drawing.Point(416, 44)
        Me.rdoChilled.Name = "rdoChilled"
        Me.rdoChilled.Size = New System.Drawing.Size(51, 16)
        Me.rdoChilled.TabIndex = 18
        Me.rdoChilled.Text = "チルド"
        Me.rdoChilled.UseVisualStyleBackColor = True
        Me.rdoChilled.Value = False
        '
        'rdoNoColdStorage
        '
        Me.rdoNoColdStorage.AutoSize = True
        Me.rdoNoColdStorage.CanCustomilze = True
        Me.rdoNoColdStorage.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.rdoNoColdStorage.GuideText = Nothing
        Me.rdoNoColdStorage.Location = New System.Drawing.Point(345, 44)
        Me.rdoNoColdStorage.Name = "rdoNoColdStorage"
        Me.rdoNoColdStorage.Size = New System.Drawing.Size(66, 16)
        Me.rdoNoColdStorage.TabIndex = 17
        Me.rdoNoColdStorage.Text = "保冷なし"
        Me.rdoNoColdStorage.UseVisualStyleBackColor = True
        Me.rdoNoColdStorage.Value = False
        '
        'rdoNothing
        '
        Me.rdoNothing.AutoSize = True
        Me.rdoNothing.CanCustomilze = True
        Me.rdoNothing.Checked = True
        Me.rdoNothing.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.rdoNothing.GuideText = Nothing
        Me.rdoNothing.Location = New System.Drawing.Point(296, 44)
        Me.rdoNothing.Name = "rdoNothing"
        Me.rdoNothing.Size = New System.Drawing.Size(42, 16)
        Me.rdoNothing.TabIndex = 16
        Me.rdoNothing.TabStop = True
        Me.rdoNothing.Text = "なし"
        Me.rdoNothing.UseVisualStyleBackColor = True
        Me.rdoNothing.Value = True
        '
        'lblColdKbn
        '
        Me.lblColdKbn.AutoSize = True
        Me.lblColdKbn.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblColdKbn.GuideText = Nothing
        Me.lblColdKbn.Location = New System.Drawing.Point(224, 46)
        Me.lblColdKbn.Name = "lblColdKbn"
        Me.lblColdKbn.Size = New System.Drawing.Size(53, 12)
        Me.lblColdKbn.TabIndex = 33
        Me.lblColdKbn.Text = "保冷種別"
        Me.lblColdKbn.Value = "保冷種別"
        '
        'lblSyukaTimeZone
        '
        Me.lblSyukaTimeZone.AutoSize = True
        Me.lblSyukaTimeZone.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblSyukaTimeZone.GuideText = Nothing
        Me.lblSyukaTimeZone.Location = New System.Drawing.Point(773, 69)
        Me.lblSyukaTimeZone.Name = "lblSyukaTimeZone"
        Me.lblSyukaTimeZone.Size = New System.Drawing.Size(89, 12)
        Me.lblSyukaTimeZone.TabIndex = 38
        Me.lblSyukaTimeZone.Text = "集荷時間帯区分"
        Me.lblSyukaTimeZone.Value = "集荷時間帯区分"
        '
        'cmbSyukaTimeZone
        '
        Me.cmbSyukaTimeZone.BackColor = System.Drawing.Color.White
        Me.cmbSyukaTimeZone.BgColor = System.Drawing.Color.White
        Me.cmbSyukaTimeZone.CanCustomilze = True
        Me.cmbSyukaTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyukaTimeZone.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbSyukaTimeZone.FormattingEnabled = True
        Me.cmbSyukaTimeZone.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbSyukaTimeZone.GuideText = Nothing
        Me.cmbSyukaTimeZone.IsRequired = False
        Me.cmbSyukaTimeZone.KBN_NAME = "集荷時間帯区分"
        Me.cmbSyukaTimeZone.Location = New System.Drawing.Point(874, 65)
        Me.cmbSyukaTimeZone.Name = "cmbSyukaTimeZone"
        Me.cmbSyukaTimeZone.Size = New System.Drawing.Size(110, 20)
        Me.cmbSyukaTimeZone.TabIndex = 24
        Me.cmbSyukaTimeZone.Value = ""
        '
        'lblDeliveryTimeZone
        '
        Me.lblDeliveryTimeZone.AutoSize = True
        Me.lblDeliveryTimeZone.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblDeliveryTimeZone.GuideText = Nothing
        Me.lblDeliveryTimeZone.Location = New System.Drawing.Point(550, 69)
        Me.lblDeliveryTimeZone.Name = "lblDeliveryTimeZone"
        Me.lblDeliveryTimeZone.Size = New System.Drawing.Size(89, 12)
        Me.lblDeliveryTimeZone.TabIndex = 36
        Me.lblDeliveryTimeZone.Text = "配達時間帯区分"
        Me.lblDeliveryTimeZone.Value = "配達時間帯区分"
        '
        'cmbDeliveryTimeZone
        '
        Me.cmbDeliveryTimeZone.BackColor = System.Drawing.Color.White
        Me.cmbDeliveryTimeZone.BgColor = System.Drawing.Color.White
        Me.cmbDeliveryTimeZone.CanCustomilze = True
        Me.cmbDeliveryTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeliveryTimeZone.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbDeliveryTimeZone.FormattingEnabled = True
        Me.cmbDeliveryTimeZone.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbDeliveryTimeZone.GuideText = Nothing
        Me.cmbDeliveryTimeZone.IsRequired = False
        Me.cmbDeliveryTimeZone.KBN_NAME = "配達時間帯区分"
        Me.cmbDeliveryTimeZone.Location = New System.Drawing.Point(662, 65)
        Me.cmbDeliveryTimeZone.Name = "cmbDeliveryTimeZone"
        Me.cmbDeliveryTimeZone.Size = New System.Drawing.Size(89, 20)
        Me.cmbDeliveryTimeZone.TabIndex = 23
        Me.cmbDeliveryTimeZone.Value = ""
        '
        'lblOkurijyoKbn
        '
        Me.lblOkurijyoKbn.AutoSize = True
        Me.lblOkurijyoKbn.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblOkurijyoKbn.GuideText = Nothing
        Me.lblOkurijyoKbn.Location = New System.Drawing.Point(14, 69)
        Me.lblOkurijyoKbn.Name = "lblOkurijyoKbn"
        Me.lblOkurijyoKbn.Size = New System.Drawing.Size(61, 12)
        Me.lblOkurijyoKbn.TabIndex = 34
        Me.lblOkurijyoKbn.Text = "送り状種別"
        Me.lblOkurijyoKbn.Value = "送り状種別"
        '
        'cmbOkurijyoKbn
        '
        Me.cmbOkurijyoKbn.BackColor = System.Drawing.Color.White
        Me.cmbOkurijyoKbn.BgColor = System.Drawing.Color.White
        Me.cmbOkurijyoKbn.CanCustomilze = True
        Me.cmbOkurijyoKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOkurijyoKbn.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbOkurijyoKbn.FormattingEnabled = True
        Me.cmbOkurijyoKbn.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbOkurijyoKbn.GuideText = Nothing
        Me.cmbOkurijyoKbn.IsRequired = False
        Me.cmbOkurijyoKbn.KBN_NAME = "送り状種別"
        Me.cmbOkurijyoKbn.Location = New System.Drawing.Point(87, 65)
        Me.cmbOkurijyoKbn.Name = "cmbOkurijyoKbn"
        Me.cmbOkurijyoKbn.Size = New System.Drawing.Size(437, 20)
        Me.cmbOkurijyoKbn.TabIndex = 22
        Me.cmbOkurijyoKbn.Value = ""
        '
        'lblMemberUser
        '
        Me.lblMemberUser.AutoSize = True
        Me.lblMemberUser.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblMemberUser.GuideText = Nothing
        Me.lblMemberUser.Location = New System.Drawing.Point(14, 92)
        Me.lblMemberUser.Name = "lblMemberUser"
        Me.lblMemberUser.Size = New System.Drawing.Size(165, 12)
        Me.lblMemberUser.TabIndex = 36
        Me.lblMemberUser.Text = "出荷先発行指示会員／ユーザー"
        Me.lblMemberUser.Value = "出荷先発行指示会員／ユーザー"
        '
        'cmbMemberUser
        '
        Me.cmbMemberUser.BackColor = System.Drawing.Color.White
        Me.cmbMemberUser.BgColor = System.Drawing.Color.White
        Me.cmbMemberUser.CanCustomilze = True
        Me.cmbMemberUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMemberUser.FocusColor = System.Drawing.Color.LightBlue
        Me.cmbMemberUser.FormattingEnabled = True
        Me.cmbMemberUser.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.cmbMemberUser.GuideText = Nothing
        Me.cmbMemberUser.IsRequired = False
        Me.cmbMemberUser.KBN_NAME = "送り状種別"
        Me.cmbMemberUser.Location = New System.Drawing.Point(188, 88)
        Me.cmbMemberUser.Name = "cmbMemberUser"
        Me.cmbMemberUser.Size = New System.Drawing.Size(437, 20)
        Me.cmbMemberUser.TabIndex = 25
        Me.cmbMemberUser.Value = ""
        '
        'pnlGrid
        '
        Me.pnlGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlGrid.AutoScroll = True
        Me.pnlGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrid.Controls.Add(Me.lblRowCnt)
        Me.pnlGrid.Controls.Add(Me.lblSelectedCnt)
        Me.pnlGrid.Controls.Add(Me.chkAll)
        Me.pnlGrid.Controls.Add(Me.frgGrid)
        Me.pnlGrid.Location = New System.Drawing.Point(4, 223)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(1005, 259)
        Me.pnlGrid.TabIndex = 26
        '
        'lblRowCnt
        '
        Me.lblRowCnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRowCnt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lblRowCnt.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblRowCnt.GuideText = Nothing
        Me.lblRowCnt.Location = New System.Drawing.Point(598, 10)
        Me.lblRowCnt.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRowCnt.Name = "lblRowCnt"
        Me.lblRowCnt.Size = New System.Drawing.Size(187, 13)
        Me.lblRowCnt.TabIndex = 33
        Me.lblRowCnt.Text = "表示件数：999"
        Me.lblRowCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRowCnt.Value = "表示件数：999"
        '
        'lblSelectedCnt
        '
        Me.lblSelectedCnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedCnt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lblSelectedCnt.Group = CType(0, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.lblSelectedCnt.GuideText = Nothing
        Me.lblSelectedCnt.Location = New System.Drawing.Point(795, 10)
        Me.lblSelectedCnt.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSelectedCnt.Name = "lblSelectedCnt"
        Me.lblSelectedCnt.Size = New System.Drawing.Size(187, 13)
        Me.lblSelectedCnt.TabIndex = 34
        Me.lblSelectedCnt.Text = "選択件数：999"
        Me.lblSelectedCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSelectedCnt.Value = "選択件数：999"
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.CanCustomilze = True
        Me.chkAll.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.chkAll.GuideText = Nothing
        Me.chkAll.Location = New System.Drawing.Point(7, 7)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(124, 16)
        Me.chkAll.TabIndex = 1
        Me.chkAll.Text = "すべて選択する。（&A）"
        Me.chkAll.UseVisualStyleBackColor = True
        Me.chkAll.Value = False
        '
        'frgGrid
        '
        Me.frgGrid.AllCheckBox = Nothing
        Me.frgGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.frgGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.frgGrid.AutoGenerateColumns = False
        Me.frgGrid.ColumnInfo = resources.GetString("frgGrid.ColumnInfo")
        Me.frgGrid.Group = CType(1, jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey)
        Me.frgGrid.GuideText = Nothing
        Me.frgGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.frgGrid.Location = New System.Drawing.Point(3, 25)
        Me.frgGrid.Name = "frgGrid"
        Me.frgGrid.Rows.Count = 1
        Me.frgGrid.Rows.DefaultSize = 18
        Me.frgGrid.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.AlwaysVisible
        Me.frgGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.frgGrid.Size = New System.Drawing.Size(997, 233)
        Me.frgGrid.StyleInfo = resources.GetString("frgGrid.StyleInfo")
        Me.frgGrid.TabIndex = 2
        Me.frgGrid.Value = Nothing
        '
        'CustomerListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 687)
        Me.Controls.Add(Me.pnlHead)
        Me.FncCount = 7
        Me.Name = "Frm420107M03P01V01"
        Me.ProgramName = FORM_NM
        Me.Text = "Form1"
        Me.Controls.SetChildIndex(Me.pnlHead, 0)
        Me.pnlHead.ResumeLayout(False)
        Me.grpHead.ResumeLayout(False)
        Me.grpHead.PerformLayout()
        CType(Me.txtSearchKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSearchKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTodofuken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblKokyaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblYubinBango, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnClear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBiko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBiko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJyusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblJyusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKokyakuNM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDetail.ResumeLayout(False)
        Me.grpDetail.PerformLayout()
        CType(Me.txtFurikanaNM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFurikana, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInlineNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInlineNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDaibikiKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPayKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblYubinKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaxNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFaxNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblColdKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSyukaTimeZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDeliveryTimeZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOkurijyoKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMemberUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        Me.pnlGrid.PerformLayout()
        CType(Me.frgGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRowCnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSelectedCnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
