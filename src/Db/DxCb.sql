-- DxCb: callbook of foreign calls. Row 00INFO carries the creation date in DxCity.
BEGIN;
CREATE TABLE ForeignCallsTable (DxCall TEXT COLLATE NOCASE, DxName TEXT COLLATE NOCASE, DxCity TEXT COLLATE NOCASE, DxCountry TEXT COLLATE NOCASE, DxccPrefix TEXT COLLATE NOCASE, DxLat TEXT COLLATE NOCASE, DxLong TEXT COLLATE NOCASE);
CREATE INDEX ForeignCallsTableCall ON ForeignCallsTable (DxCall);
INSERT INTO ForeignCallsTable VALUES ('00INFO', '', '2025-07-09', '', '', '', '');
INSERT INTO ForeignCallsTable VALUES ('G4QZX', 'Harold Dummy', 'London', 'England', 'G', '51.51', '-0.13');
INSERT INTO ForeignCallsTable VALUES ('GM4QZX', 'Angus Dummy', 'Edinburgh', 'Scotland', 'GM', '55.95', '-3.19');
INSERT INTO ForeignCallsTable VALUES ('DL1QZX', 'Klaus Muster', 'Berlin', 'Germany', 'DL', '52.52', '13.40');
INSERT INTO ForeignCallsTable VALUES ('F5QZX', 'Jean Exemple', 'Paris', 'France', 'F', '48.86', '2.35');
INSERT INTO ForeignCallsTable VALUES ('I2QZX', 'Mario Esempio', 'Milan', 'Italy', 'I', '45.46', '9.19');
INSERT INTO ForeignCallsTable VALUES ('EA4QZX', 'Pedro Ejemplo', 'Madrid', 'Spain', 'EA', '40.42', '-3.70');
INSERT INTO ForeignCallsTable VALUES ('JA1QZX', 'Taro Rei', 'Tokyo', 'Japan', 'JA', '35.68', '139.69');
INSERT INTO ForeignCallsTable VALUES ('VK2QZX', 'Bruce Sample', 'Sydney', 'Australia', 'VK', '-33.87', '151.21');
INSERT INTO ForeignCallsTable VALUES ('ZL1QZX', 'Kiri Sample', 'Auckland', 'New Zealand', 'ZL', '-36.85', '174.76');
INSERT INTO ForeignCallsTable VALUES ('PY2QZX', 'Joao Exemplo', 'Sao Paulo', 'Brazil', 'PY', '-23.55', '-46.63');
INSERT INTO ForeignCallsTable VALUES ('XE1QZX', 'Juan Ejemplo', 'Mexico City', 'Mexico', 'XE', '19.43', '-99.13');
INSERT INTO ForeignCallsTable VALUES ('ZS6QZX', 'Pieter Voorbeeld', 'Johannesburg', 'South Africa', 'ZS', '-26.20', '28.05');
COMMIT;
