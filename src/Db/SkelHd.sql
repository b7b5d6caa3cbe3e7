-- SkelHd: empty table the callbook rebuild (FormNuCb) fills.
BEGIN;
CREATE TABLE HdTable (Call TEXT COLLATE NOCASE, UniqueSysId TEXT COLLATE NOCASE, DateLicensedYmd TEXT COLLATE NOCASE, DateLicExpiresYmd TEXT COLLATE NOCASE, VanityCallYn TEXT COLLATE NOCASE);
CREATE INDEX HdTableCall ON HdTable (Call, UniqueSysId);
COMMIT;
