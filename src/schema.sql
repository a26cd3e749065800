CREATE TABLE tblSikhTarakonesh (ID int IDENTITY(1,1) PRIMARY KEY, fldCodeKhanom nvarchar(50), fldPeigiri nvarchar(50), fldSms nvarchar(50), fldMobile nvarchar(50), fldName nvarchar(100), fldCodeMeli nvarchar(50), fldCity nvarchar(50), fldDate nvarchar(50));
CREATE TABLE tblSikhKhanom (ID int IDENTITY(1,1) PRIMARY KEY, fldCode nvarchar(50), fldCity nvarchar(50), fldTell nvarchar(50), fldName nvarchar(100), fldMalek nvarchar(100));
CREATE TABLE tblSmsRizeSms (ID int IDENTITY(1,1) PRIMARY KEY, fldMatn nvarchar(max), fldTell nvarchar(50), fldVaziat nvarchar(50));
CREATE TABLE tblSmsBank (ID int IDENTITY(1,1) PRIMARY KEY, fldMablagh nvarchar(50), fldDate nvarchar(50), fldTime nvarchar(50), fldBank nvarchar(50), fldShomareHesab nvarchar(50), fldSave nvarchar(50));
CREATE TABLE tblChert (ID int IDENTITY(1,1) PRIMARY KEY, fldMatn nvarchar(max), fldMobile nvarchar(50));
CREATE TABLE tblSikhHesab (ID int IDENTITY(1,1) PRIMARY KEY, fldMablagh nvarchar(50), fldDate nvarchar(50), fldTime nvarchar(50), fldIDHesabOffline nvarchar(50), fldBank nvarchar(50));
CREATE TABLE tblTanzimateKol (ID int IDENTITY(1,1) PRIMARY KEY, fldType nvarchar(50), fldMeghdar nvarchar(50));
CREATE TABLE tblSmsTablighat (ID int IDENTITY(1,1) PRIMARY KEY, fldMatn nvarchar(max), fldTell nvarchar(50), fldVaziat nvarchar(50));
INSERT INTO tblTanzimateKol (fldType, fldMeghdar) VALUES ('dastoorsms', 'no');
