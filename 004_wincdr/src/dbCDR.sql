-- The shop's database (c:\dbCDR1.04.mdb), shared by wincdr and the web site.
CREATE TABLE [file] (id TEXT PRIMARY KEY, filename TEXT, filedir TEXT, size1 DOUBLE, about TEXT, type TEXT, fun TEXT);
CREATE TABLE [user] (name TEXT, psw TEXT, sex BIT, userID TEXT PRIMARY KEY, [where] TEXT, 备注 TEXT, 创建日期 TEXT, 权限 TEXT, 有效期至 DATETIME);
CREATE TABLE b (IP TEXT, webfile TEXT, URL TEXT);
INSERT INTO b VALUES ('127.0.0.1:8080', 'WebCDR', 'http://127.0.0.1:8080/WebCDR/mainform.aspx');
CREATE TABLE buybus (orderID TEXT, userID TEXT, CDorData TEXT, id TEXT, filename TEXT, filedir TEXT, size1 DOUBLE, about TEXT, type TEXT, fun TEXT);
