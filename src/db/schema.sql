-- The database of 顧客データ一覧 (SQLite). The suite's tables that the program reads and writes.
CREATE TABLE T070CliMst (
  kokyaku_long_seq INTEGER PRIMARY KEY,
  com_member_id NVARCHAR(20) NOT NULL,
  com_pc_id NVARCHAR(20) NOT NULL,
  login_group_id NVARCHAR(20) NOT NULL,
  login_user_id NVARCHAR(20) NOT NULL,
  kokyaku_goirai_sbt NVARCHAR(150),
  kokyaku_otodoke_sbt NVARCHAR(150),
  kokyaku_syuka_sbt NVARCHAR(150),
  kokyaku1_nm NVARCHAR(150),
  kokyaku2_nm NVARCHAR(150),
  kokyakukana1_kn NVARCHAR(150),
  kokyakukana2_kn NVARCHAR(150),
  keisho_kbn NVARCHAR(150),
  kokyaku_adr1 NVARCHAR(150),
  kokyaku_adr2 NVARCHAR(150),
  kokyaku_adr3 NVARCHAR(150),
  kokyaku_tel NVARCHAR(150),
  kokyaku_zip NVARCHAR(150),
  kokyaku_intel NVARCHAR(150),
  kokyaku_fax NVARCHAR(150),
  kokyaku_jis NVARCHAR(150),
  kiji1 NVARCHAR(150),
  kiji2 NVARCHAR(150),
  yubin_sbt NVARCHAR(150),
  horei_sbt NVARCHAR(150),
  motochaku_sbt NVARCHAR(150),
  daibiki_sbt NVARCHAR(150),
  print_no NVARCHAR(150),
  mail1_adr NVARCHAR(150),
  mail1_sbt NVARCHAR(150),
  mail2_adr NVARCHAR(150),
  mail2_sbt NVARCHAR(150),
  kokyaku_key_cd NVARCHAR(150),
  todokehagaki_kbn NVARCHAR(150),
  todokemail_kbn NVARCHAR(150),
  haitatsumail_kbn NVARCHAR(150),
  saihaitatsumail_kbn NVARCHAR(150),
  niokurishiji_kbn NVARCHAR(150),
  haitatsujikan_kbn NVARCHAR(150),
  syukajikan_kbn NVARCHAR(150),
  haitatsudome_kbn NVARCHAR(150),
  kyokudome_kbn NVARCHAR(150),
  saki_com_member_id NVARCHAR(150),
  saki_com_pc_id NVARCHAR(150),
  saki_login_user_id NVARCHAR(150),
  kokyaku_biko01 NVARCHAR(150),
  kokyaku_biko02 NVARCHAR(150),
  kokyaku_biko03 NVARCHAR(150),
  kokyaku_biko04 NVARCHAR(150),
  kokyaku_biko05 NVARCHAR(150),
  kokyaku_biko06 NVARCHAR(150),
  kokyaku_biko07 NVARCHAR(150),
  kokyaku_biko08 NVARCHAR(150),
  kokyaku_biko09 NVARCHAR(150),
  kokyaku_biko10 NVARCHAR(150),
  del_kbn CHAR(1) NOT NULL DEFAULT '0',
  toroku_ymd DATETIME DEFAULT CURRENT_TIMESTAMP,
  koshin_login_group_id NVARCHAR(20),
  koshin_login_user_id NVARCHAR(20),
  koshin_ymd DATETIME);
CREATE TABLE T070WrkTblFwdDat (
  machine_id NVARCHAR(50) NOT NULL,
  process_id NVARCHAR(20) NOT NULL,
  sort_seq INTEGER NOT NULL,
  value01 NVARCHAR(100),
  PRIMARY KEY (machine_id, process_id, sort_seq));

CREATE TABLE T070GrpDlivryPlcMst (
  com_member_id NVARCHAR(20) NOT NULL,
  com_pc_id NVARCHAR(20) NOT NULL,
  login_group_id NVARCHAR(20) NOT NULL,
  login_user_id NVARCHAR(20) NOT NULL,
  todoke_group_cd NVARCHAR(15) NOT NULL,
  todoke_group_nm NVARCHAR(50) NOT NULL,
  kokyaku_long_cd NVARCHAR(20) NOT NULL,
  del_kbn CHAR(1) NOT NULL DEFAULT '0',
  toroku_login_group_id NVARCHAR(20),
  toroku_login_user_id NVARCHAR(20),
  toroku_ymd DATETIME,
  koshin_login_group_id NVARCHAR(20),
  koshin_login_user_id NVARCHAR(20),
  koshin_ymd DATETIME);

CREATE TABLE T070CodMst (
  code_kbn NVARCHAR(50) NOT NULL,
  code_no NVARCHAR(10) NOT NULL,
  code_ryaku_nm NVARCHAR(50),
  sort_no INTEGER NOT NULL,
  use_kbn CHAR(1) NOT NULL DEFAULT '1',
  PRIMARY KEY (code_kbn, code_no));

CREATE TABLE T070PrtLblCnfMst (
  comprint_no NCHAR(20) NOT NULL,
  comprint_eda_no INTEGER NOT NULL,
  RcdAplSttYmd CHAR(8) NOT NULL,
  RcdAplTmtYmd CHAR(8) NOT NULL,
  use_kbn CHAR(1) NOT NULL,
  PRIMARY KEY (comprint_no, comprint_eda_no));

CREATE TABLE T070DefLdgShtMst (
  comprint_no NCHAR(20) PRIMARY KEY,
  report_type_nm NVARCHAR(100));

CREATE TABLE T070MemberHndlngPlcLnkageDic (
  com_member_id NVARCHAR(20) NOT NULL,
  com_pc_id NVARCHAR(20) NOT NULL,
  login_user_id NVARCHAR(20) NOT NULL,
  saki_com_member_id NVARCHAR(20) NOT NULL,
  saki_com_pc_id NVARCHAR(20) NOT NULL,
  saki_login_user_id NVARCHAR(20) NOT NULL);

CREATE TABLE T070UsrLinMst (
  com_member_id NVARCHAR(20) NOT NULL,
  com_pc_id NVARCHAR(20) NOT NULL,
  login_user_id NVARCHAR(20) NOT NULL,
  tsuiseki_no_torikomi_flg CHAR(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (com_member_id, com_pc_id, login_user_id));

CREATE TABLE T070WrkToggleState (
  com_member_id NVARCHAR(20) NOT NULL,
  com_pc_id NVARCHAR(20) NOT NULL,
  login_user_id NVARCHAR(20) NOT NULL,
  form_id NVARCHAR(20) NOT NULL,
  control_id NVARCHAR(50) NOT NULL,
  toggle_state CHAR(1) NOT NULL,
  PRIMARY KEY (com_member_id, com_pc_id, login_user_id, form_id, control_id));

CREATE TABLE T070FncBtnMst (
  form_id NVARCHAR(20) NOT NULL,
  btn_no INTEGER NOT NULL,
  caption NVARCHAR(50) NOT NULL,
  method NVARCHAR(50),
  assembly NVARCHAR(100),
  parameter NVARCHAR(100),
  PRIMARY KEY (form_id, btn_no));

CREATE TABLE T070MsgMst (
  msg_cd NVARCHAR(20) PRIMARY KEY,
  msg_txt NVARCHAR(200) NOT NULL);
