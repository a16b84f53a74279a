-- tpNetwork.mdb: the clocks the Data Manager knows. SQLite stands in for the Access (Jet) file.
-- Holds every column of the given CREATE/ALTER steps in frmVetroComm.Server.vb; the version row is at
-- the newest version those steps know, so they have nothing left to do.
CREATE TABLE tbl4520 (
  [PKey] INTEGER PRIMARY KEY AUTOINCREMENT,
  [LogicalName] TEXT(30),
  [SerialNumber] TEXT(12),
  [CompanyName] TEXT(30),
  [MfgDateTime] TEXT(30),
  [FirmwareVersion] TEXT(6),
  [LastImportDateTime] TEXT(30),
  [IPAddress] TEXT(15),
  [SubnetMask] TEXT(15),
  [MACaddress] TEXT(50),
  [Password] TEXT(6),
  [Ethernet_Enabled] YESNO NOT NULL DEFAULT 0,
  [Gateway] TEXT(15),
  [DHCP_Enabled] YESNO NOT NULL DEFAULT 0,
  [Sync_Enabled] YESNO NOT NULL DEFAULT 0,
  [Sync_Interval] INT
);
CREATE TABLE tblSys ([DBVersion] TEXT(10));
INSERT INTO tblSys ([DBVersion]) VALUES ('4.4');
