-- Stand-in database: the ERP's Microsoft SQL Server database can't be had, so PostgreSQL stands in.
-- It holds the tables and columns that Form1's SQL names, and what Form1's T-SQL uses that
-- PostgreSQL lacks (LEN, CHARINDEX, text + text), so that Form1's SQL runs as it is.

CREATE FUNCTION LEN(text) RETURNS integer AS $$ SELECT length(rtrim($1)) $$ LANGUAGE sql IMMUTABLE;
CREATE FUNCTION CHARINDEX(text, text) RETURNS integer AS $$ SELECT strpos($2, $1) $$ LANGUAGE sql IMMUTABLE;
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

CREATE TABLE kh__Kontrahent (
    kh_Id integer PRIMARY KEY,
    kh_Symbol varchar(20) NOT NULL
);

CREATE TABLE adr__Ewid (
    adr_Id serial PRIMARY KEY,
    adr_IdObiektu integer NOT NULL,
    adr_TypAdresu integer NOT NULL,
    adr_Nazwa varchar(50) NOT NULL
);

CREATE TABLE dok__Dokument (
    dok_Id integer PRIMARY KEY,
    dok_NrPelny varchar(30) NOT NULL,
    dok_OdbiorcaId integer
);

-- Custom fields: pw_Pole names the column of pw_Dane that holds a field of an object type.
CREATE TABLE pw_Pole (
    pwp_Pole varchar(20) NOT NULL,
    pwp_Nazwa varchar(50) NOT NULL,
    pwp_TypObiektu integer NOT NULL
);

CREATE TABLE pw_Dane (
    pwd_IdObiektu integer PRIMARY KEY,
    pwd_Tekst01 varchar(50)
);

-- Made by Form1's Tabele() on SQL Server; its T-SQL does not run here.
CREATE TABLE JK_Paczki_MELRATRA (
    Paczki_ID serial PRIMARY KEY,
    Paczki_Data timestamp NULL,
    Paczki_Kurier varchar(50) NOT NULL,
    Paczki_List varchar(50) NOT NULL,
    Paczki_ZK varchar(50) NOT NULL
);
