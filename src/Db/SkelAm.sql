-- SkelAm: empty table the callbook rebuild (FormNuCb) fills.
BEGIN;
CREATE TABLE AmTable (Call TEXT COLLATE NOCASE, UniqueSysId TEXT COLLATE NOCASE, Class TEXT COLLATE NOCASE, PrevCall TEXT COLLATE NOCASE, ClubTrustee TEXT COLLATE NOCASE);
CREATE INDEX AmTableCall ON AmTable (Call, UniqueSysId);
COMMIT;
