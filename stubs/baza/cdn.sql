-- Stand-in for the ERP's SQL Server database (schema CDN), on PostgreSQL 15: the tables and columns
-- that src/Form1.vb reads, getdate(), the program's own table JK_OPT2JPK3 as Sprawdz_Tabele leaves it
-- on SQL Server, and sample documents dated from the 1st to the 10th of the month in which it is loaded.
CREATE SCHEMA cdn;

CREATE FUNCTION getdate() RETURNS timestamp LANGUAGE sql AS $$ SELECT localtimestamp $$;

CREATE TABLE jk_opt2jpk3 (
  jk_opt2jpk3_id serial PRIMARY KEY,
  jk_opt2jpk3_trnid integer NOT NULL,
  jk_opt2jpk3_vanid integer NOT NULL,
  jk_opt2jpk3_eksport smallint NOT NULL,
  jk_opt2jpk3_data timestamp NULL);

CREATE TABLE cdn.firma (fir_numer integer PRIMARY KEY, fir_wartosc varchar(1024) NOT NULL DEFAULT '');

CREATE TABLE cdn.magazyny (
  mag_magid integer PRIMARY KEY, mag_symbol varchar(20) NOT NULL, mag_nazwa varchar(50) NOT NULL,
  mag_rejestr varchar(20) NOT NULL DEFAULT '', mag_nieaktywny smallint NOT NULL DEFAULT 0);

CREATE TABLE cdn.formyplatnosci (fpl_fplid integer PRIMARY KEY, fpl_nazwa varchar(20) NOT NULL);

CREATE TABLE cdn.tranag (
  trn_trnid integer PRIMARY KEY, trn_typdokumentu integer NOT NULL, trn_korekta smallint NOT NULL DEFAULT 0,
  trn_numerpelny varchar(256) NOT NULL, trn_numerobcy varchar(256) NOT NULL DEFAULT '',
  trn_bufor smallint NOT NULL DEFAULT 0, trn_export smallint NOT NULL DEFAULT 0,
  trn_magzrdid integer REFERENCES cdn.magazyny, trn_fplid integer REFERENCES cdn.formyplatnosci,
  trn_podid integer, trn_zwrid integer,
  trn_datadok date NOT NULL, trn_datawys date NOT NULL, trn_dataope date NOT NULL, trn_datakur date, trn_termin date,
  trn_podnazwa1 varchar(50) NOT NULL DEFAULT '', trn_podnazwa2 varchar(50) NOT NULL DEFAULT '',
  trn_podnazwa3 varchar(50) NOT NULL DEFAULT '', trn_podkraj varchar(50) NOT NULL DEFAULT 'Polska',
  trn_podwojewodztwo varchar(50) NOT NULL DEFAULT '', trn_podpowiat varchar(50) NOT NULL DEFAULT '',
  trn_podgmina varchar(50) NOT NULL DEFAULT '', trn_podulica varchar(50) NOT NULL DEFAULT '',
  trn_podnrdomu varchar(10) NOT NULL DEFAULT '', trn_podnrlokalu varchar(10) NOT NULL DEFAULT '',
  trn_podmiasto varchar(50) NOT NULL DEFAULT '', trn_podkodpocztowy varchar(10) NOT NULL DEFAULT '',
  trn_podpoczta varchar(50) NOT NULL DEFAULT '', trn_podadres2 varchar(50) NOT NULL DEFAULT '',
  trn_podnipkraj varchar(2) NOT NULL DEFAULT '', trn_podnipe varchar(20) NOT NULL DEFAULT '',
  trn_razemnetto numeric(15,2) NOT NULL DEFAULT 0, trn_razemvat numeric(15,2) NOT NULL DEFAULT 0,
  trn_razembrutto numeric(15,2) NOT NULL DEFAULT 0, trn_razemnettowal numeric(15,2) NOT NULL DEFAULT 0,
  trn_razemvatwal numeric(15,2) NOT NULL DEFAULT 0, trn_razembruttowal numeric(15,2) NOT NULL DEFAULT 0,
  trn_waluta varchar(3) NOT NULL DEFAULT '', trn_kursl numeric(15,4) NOT NULL DEFAULT 1,
  trn_kursm integer NOT NULL DEFAULT 1, trn_typnb smallint NOT NULL DEFAULT 1);

CREATE TABLE cdn.traelem (
  tre_treid serial PRIMARY KEY, tre_trnid integer NOT NULL REFERENCES cdn.tranag,
  tre_stawka numeric(5,2) NOT NULL, tre_wartoscnetto numeric(15,2) NOT NULL, tre_wartoscbrutto numeric(15,2) NOT NULL);

CREATE TABLE cdn.vatnag (
  van_vanid integer PRIMARY KEY, van_trnid integer, van_typ smallint NOT NULL, van_rozliczacvat7 smallint NOT NULL DEFAULT 1,
  van_podid integer, van_dokument varchar(256) NOT NULL, van_korekta smallint NOT NULL DEFAULT 0,
  van_fplid integer REFERENCES cdn.formyplatnosci,
  van_dataope date NOT NULL, van_datawys date NOT NULL, van_datakur date, van_termin date,
  van_kntnazwa1 varchar(50) NOT NULL DEFAULT '', van_kntnazwa2 varchar(50) NOT NULL DEFAULT '',
  van_kntnazwa3 varchar(50) NOT NULL DEFAULT '', van_kntkraj varchar(50) NOT NULL DEFAULT 'Polska',
  van_kntwojewodztwo varchar(50) NOT NULL DEFAULT '', van_kntpowiat varchar(50) NOT NULL DEFAULT '',
  van_kntgmina varchar(50) NOT NULL DEFAULT '', van_kntulica varchar(50) NOT NULL DEFAULT '',
  van_kntnrdomu varchar(10) NOT NULL DEFAULT '', van_kntnrlokalu varchar(10) NOT NULL DEFAULT '',
  van_kntmiasto varchar(50) NOT NULL DEFAULT '', van_kntkodpocztowy varchar(10) NOT NULL DEFAULT '',
  van_kntpoczta varchar(50) NOT NULL DEFAULT '', van_kntadres2 varchar(50) NOT NULL DEFAULT '',
  van_kntnipkraj varchar(2) NOT NULL DEFAULT '', van_kntnipe varchar(20) NOT NULL DEFAULT '',
  van_razemnetto numeric(15,2) NOT NULL DEFAULT 0, van_razemvat numeric(15,2) NOT NULL DEFAULT 0,
  van_razembrutto numeric(15,2) NOT NULL DEFAULT 0, van_razembruttowal numeric(15,2) NOT NULL DEFAULT 0,
  van_waluta varchar(3) NOT NULL DEFAULT '', van_kursl numeric(15,4) NOT NULL DEFAULT 1, van_kursm integer NOT NULL DEFAULT 1);

CREATE TABLE cdn.vattab (
  vat_vatid serial PRIMARY KEY, vat_vanid integer NOT NULL REFERENCES cdn.vatnag,
  vat_stawka numeric(5,2) NOT NULL, vat_netto numeric(15,2) NOT NULL, vat_vat numeric(15,2) NOT NULL);

-- Sample data. pg_temp.dzien(n) is the n-th day of the current month.
CREATE FUNCTION pg_temp.dzien(n integer) RETURNS date LANGUAGE sql AS $$ SELECT date_trunc('month', current_date)::date + n - 1 $$;

INSERT INTO cdn.firma VALUES (1101, '123-456-32 18'), (1119, 'Firma Przykładowa Spółka z ograniczoną odpowiedzialnością'),
  (1156, 'Firma Przykładowa'), (1157, 'Sp. z o.o.'), (1149, 'ul. Długa'), (1150, '5'), (1151, '2'),
  (1152, 'Kraków'), (1153, '30-001');

INSERT INTO cdn.magazyny VALUES (1, 'MAG', 'Magazyn główny', 'SPRZEDAŻ', 0), (2, 'HURT', 'Magazyn hurtowy', 'HURT', 0),
  (3, 'STARY', 'Magazyn zamknięty', 'STARY', 1);

INSERT INTO cdn.formyplatnosci VALUES (1, 'gotówka'), (2, 'przelew');

CREATE TEMP TABLE kontrahent (podid integer, nazwa1 text, nazwa2 text, ulica text, nrdomu text, nrlokalu text,
  miasto text, kod text, nip text);
INSERT INTO kontrahent VALUES
  (11, 'Hurtownia Alfa', 'Sp. j.', 'Polna', '7', '', 'Warszawa', '00-950', '521-301-72-28'),
  (12, 'Jan Kowalski', '', 'Leśna', '12', '4', 'Gdańsk', '80-001', ''),
  (13, 'Beta S.A.', '', 'Rynek', '1', '', 'Poznań', '61-001', '778 140 84 11');

INSERT INTO cdn.tranag (trn_trnid, trn_typdokumentu, trn_korekta, trn_numerpelny, trn_numerobcy, trn_bufor, trn_export,
    trn_magzrdid, trn_fplid, trn_podid, trn_zwrid, trn_datadok, trn_datawys, trn_dataope, trn_termin,
    trn_podnazwa1, trn_podnazwa2, trn_podulica, trn_podnrdomu, trn_podnrlokalu, trn_podmiasto, trn_podkodpocztowy, trn_podnipe)
SELECT d.id, d.typ, d.kor, d.numer, d.obcy, d.bufor, d.export, d.mag, d.fpl, k.podid, 0,
    pg_temp.dzien(d.dzien), pg_temp.dzien(d.dzien), pg_temp.dzien(d.dzien), pg_temp.dzien(d.dzien) + 14,
    k.nazwa1, k.nazwa2, k.ulica, k.nrdomu, k.nrlokalu, k.miasto, k.kod, k.nip
FROM (VALUES
  (1, 302, 0, 'FS/1', '', 0, 0, 1, 2, 11, 2),
  (2, 302, 1, 'FSKOR/1', '', 0, 0, 1, 1, 12, 3),
  (3, 305, 0, 'PA/1', '', 0, 0, 2, 1, 12, 4),
  (4, 305, 1, 'PAKOR/1', '', 0, 0, 2, 1, 12, 5),
  (5, 301, 0, 'FZ/1', 'F/77/BETA', 0, 0, 1, 2, 13, 6),
  (6, 301, 1, 'FZKOR/1', 'KOR/5/BETA', 0, 0, 2, 2, 13, 7),
  (7, 302, 0, 'FS/2', '', 1, 0, 1, 2, 11, 8),
  (8, 302, 0, 'FS/3', '', 0, 1, 1, 2, 11, 8),
  (9, 302, 0, 'FS/4', '', 0, 0, 1, 2, 11, 15),
  (10, 302, 0, 'FS/5', '', 0, 0, 2, 2, 11, 9)
) AS d(id, typ, kor, numer, obcy, bufor, export, mag, fpl, podid, dzien)
JOIN kontrahent k ON k.podid = d.podid;

INSERT INTO cdn.traelem (tre_trnid, tre_stawka, tre_wartoscnetto, tre_wartoscbrutto) VALUES
  (1, 23, 100.00, 123.00), (1, 8, 50.00, 54.00), (2, 23, -20.00, -24.60), (3, 5, 40.00, 42.00), (3, 0, 10.00, 10.00),
  (4, 8, -10.00, -10.80), (5, 23, 200.00, 246.00), (5, 8, -30.00, -32.40), (6, 23, -50.00, -61.50),
  (7, 23, 10.00, 12.30), (8, 23, 10.00, 12.30), (9, 23, 10.00, 12.30), (10, 23, 10.00, 12.30);

UPDATE cdn.tranag SET trn_razemnetto = s.netto, trn_razemvat = s.brutto - s.netto, trn_razembrutto = s.brutto,
    trn_razemnettowal = s.netto, trn_razemvatwal = s.brutto - s.netto, trn_razembruttowal = s.brutto
FROM (SELECT tre_trnid, sum(tre_wartoscnetto) AS netto, sum(tre_wartoscbrutto) AS brutto FROM cdn.traelem GROUP BY tre_trnid) s
WHERE s.tre_trnid = trn_trnid;

-- The register: one row a document sent to it (not 7, in the buffer, nor 10), VaN_VaNID = 100 + TrN_TrNID,
-- and one more sales row that is not settled in VAT-7.
INSERT INTO cdn.vatnag (van_vanid, van_trnid, van_typ, van_rozliczacvat7, van_podid, van_dokument, van_korekta, van_fplid,
    van_dataope, van_datawys, van_termin, van_kntnazwa1, van_kntnazwa2, van_kntulica, van_kntnrdomu, van_kntnrlokalu,
    van_kntmiasto, van_kntkodpocztowy, van_kntnipe, van_razemnetto, van_razemvat, van_razembrutto, van_razembruttowal)
SELECT 100 + trn_trnid, trn_trnid, CASE WHEN trn_typdokumentu = 301 THEN 1 ELSE 2 END, 1, trn_podid,
    CASE WHEN trn_typdokumentu = 301 THEN trn_numerobcy ELSE trn_numerpelny END, trn_korekta, trn_fplid,
    trn_dataope, trn_datawys, trn_termin, trn_podnazwa1, trn_podnazwa2, trn_podulica, trn_podnrdomu, trn_podnrlokalu,
    trn_podmiasto, trn_podkodpocztowy, trn_podnipe, trn_razemnetto, trn_razemvat, trn_razembrutto, trn_razembruttowal
FROM cdn.tranag WHERE trn_trnid NOT IN (7, 10);

INSERT INTO cdn.vatnag (van_vanid, van_trnid, van_typ, van_rozliczacvat7, van_podid, van_dokument, van_fplid, van_dataope,
    van_datawys, van_kntnazwa1, van_kntmiasto, van_kntnipe, van_razemnetto, van_razemvat, van_razembrutto, van_razembruttowal)
VALUES (120, NULL, 2, 0, 11, 'RW/1', 1, pg_temp.dzien(5), pg_temp.dzien(5), 'Hurtownia Alfa', 'Warszawa', '5213017228',
    100.00, 23.00, 123.00, 123.00);

INSERT INTO cdn.vattab (vat_vanid, vat_stawka, vat_netto, vat_vat)
SELECT 100 + tre_trnid, tre_stawka, sum(tre_wartoscnetto), sum(tre_wartoscbrutto - tre_wartoscnetto)
FROM cdn.traelem WHERE tre_trnid NOT IN (7, 10) GROUP BY tre_trnid, tre_stawka;
INSERT INTO cdn.vattab (vat_vanid, vat_stawka, vat_netto, vat_vat) VALUES (120, 23, 100.00, 23.00);
