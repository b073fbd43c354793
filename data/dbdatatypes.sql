-- dbDataTypes.mdb: one column of each Access data type, declared by its Access type name, which
-- the ADOX stand-in reports as the ADO type Jet gives it.
CREATE TABLE DataTypes (autonumber COUNTER PRIMARY KEY, [byte] BYTE, [currency] CURRENCY, [datetime] DATETIME,
 [decimal] DECIMAL(18,0), [double] DOUBLE, hyperlink HYPERLINK, [integer] SMALLINT, longinteger LONG, [memo] MEMO,
 [oleobject] LONGBINARY, replicationid GUID, [single] SINGLE, [text] TEXT(50), [yesno] YESNO);
INSERT INTO DataTypes VALUES
 (1, 255, 19.95, '2002-03-15 00:00:00', 12345, 3.14159265358979, 'Northwind#http://localhost/#', 32767, 2147483647, 'A long text', X'424D', '6F9619FF-8B86-D011-B42D-00C04FC964FF', 1.5, 'Some text', 1),
 (2, 0, 0, '2003-01-01 12:30:00', -1, -0.5, NULL, -32768, -2147483648, NULL, NULL, NULL, -1.25, '', 0);
