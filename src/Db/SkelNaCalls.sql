-- SkelNaCalls: empty table the callbook rebuild (FormNuCb) fills.
BEGIN;
CREATE TABLE TempExpFccCallsTable (Call TEXT COLLATE NOCASE, UniqueSysId TEXT COLLATE NOCASE, LicStatus TEXT COLLATE NOCASE);
CREATE INDEX TempExpFccCallsTableCall ON TempExpFccCallsTable (Call, UniqueSysId);
COMMIT;
