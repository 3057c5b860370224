-- eBoy2017.sdf: the tables the program reads and writes (SQLite, through the SQL Server Compact
-- stand-in in stubs/SqlServerCe). The build makes eBoy2017.sdf beside eBoy2017.exe from this file.
CREATE TABLE M_設定 (
  キー nvarchar(50) NOT NULL,
  セクション nvarchar(50) NOT NULL,
  値 ntext
);
CREATE TABLE M_Filter (
  ID INTEGER PRIMARY KEY,
  Filter_Name nvarchar(100),
  Order_No int,
  AND_OR nvarchar(3),
  項目 nvarchar(20),
  条件 nvarchar(20),
  値 nvarchar(255)
);
CREATE TABLE M_アドレス帳 (
  ID INTEGER PRIMARY KEY,
  姓 nvarchar(100) NOT NULL DEFAULT '',
  名 nvarchar(100) NOT NULL DEFAULT '',
  会社名 nvarchar(100) NOT NULL DEFAULT '',
  部署 nvarchar(100) NOT NULL DEFAULT '',
  役職 nvarchar(100) NOT NULL DEFAULT '',
  敬称 nvarchar(100) NOT NULL DEFAULT '',
  メールアドレス nvarchar(255) NOT NULL DEFAULT '',
  条件1 nvarchar(255) NOT NULL DEFAULT '',
  条件2 nvarchar(255) NOT NULL DEFAULT '',
  条件3 nvarchar(255) NOT NULL DEFAULT '',
  条件4 nvarchar(255) NOT NULL DEFAULT '',
  条件5 nvarchar(255) NOT NULL DEFAULT '',
  条件6 nvarchar(255) NOT NULL DEFAULT '',
  条件7 nvarchar(255) NOT NULL DEFAULT '',
  条件8 nvarchar(255) NOT NULL DEFAULT '',
  条件9 nvarchar(255) NOT NULL DEFAULT '',
  条件10 nvarchar(255) NOT NULL DEFAULT ''
);
CREATE TABLE M_アカウント情報 (
  ID INTEGER PRIMARY KEY,
  Account_Name nvarchar(100),
  MailAdress nvarchar(255),
  SMTP_Server nvarchar(255),
  SMTP_Port int,
  SMTP_ID nvarchar(255),
  SMTP_PWD nvarchar(255),
  SMTP_Auth nvarchar(1),
  SMTP_SSL_TLS nvarchar(1),
  SMTP_POPAuth bit,
  SMTP_APOP bit,
  SMTP_MailCnt int,
  SMTP_Interval int,
  POP_Server nvarchar(255),
  POP_Port int,
  POP_ID nvarchar(255),
  POP_Pwd nvarchar(255)
);
INSERT INTO M_設定 (キー, セクション, 値) VALUES ('cmb', '初期値', '新規作成');
INSERT INTO M_設定 (キー, セクション, 値) VALUES ('Attach', 'Subject', '添付,資料');
INSERT INTO M_設定 (キー, セクション, 値) VALUES ('Attach', 'Body', '添付,資料');
