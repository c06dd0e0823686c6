-- Project database: the tables and columns AlroTix reads and writes. Make one with
-- sqlite3 Projekt.mdb < schema.sql
CREATE TABLE PROJ_PARAM (ID INTEGER PRIMARY KEY, Bezeichnung TEXT, PSP TEXT, Ersteller TEXT, Abteilung TEXT,
  Bauprojektakte_GZ TEXT, Auftragnehmer TEXT, Gewerk TEXT, Ablageordner TEXT, Dateien_kopieren BIT,
  Activ_KAT_ID INTEGER, Activ_KAT_Name TEXT, Activ_SUBKAT_ID INTEGER, Activ_SUBKAT_Name TEXT,
  Activ_SUBKAT_Ordner TEXT, Activ_OBJ_ID INTEGER);
INSERT INTO PROJ_PARAM (ID, Dateien_kopieren) VALUES (1, 1);
CREATE TABLE HAUPTKATEGORIE (ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE DOXIS_Kategorisierung (ID INTEGER PRIMARY KEY, KAT_ID TEXT, Hauptkategorie TEXT,
  Subkategorie_1 TEXT, Subkategorie_2 TEXT, SuchKey TEXT, Ordner TEXT);
CREATE TABLE DOXIS_Dokumentart (ID INTEGER PRIMARY KEY, SuchKey TEXT, Category_ID TEXT, Dokumentart TEXT,
  Dokumentart_ID TEXT, Dokumentenklasse TEXT);
CREATE TABLE DOXIS_Objekttyp (ID INTEGER PRIMARY KEY, Objekttyp TEXT, SubObjekttyp_1 TEXT, SubObjekttyp_2 TEXT,
  Objekttyp_ID TEXT);
CREATE TABLE DOXIS_Objektdetail (ID INTEGER PRIMARY KEY, Objekttyp_ID TEXT, Objektdetail TEXT, Objektdetail_ID TEXT);
CREATE TABLE OBJ_PARAM (ID TEXT PRIMARY KEY, RL035_Objekttyp_ID TEXT, Objekttyp_NAME TEXT, Strecke_ID TEXT,
  Streckenzug TEXT, Strecke_NAME TEXT, Richtung TEXT, KMvon DOUBLE, KMbis DOUBLE, NAME TEXT, KNAME TEXT,
  Objekt_ID TEXT);
CREATE TABLE BAUM (ID INTEGER PRIMARY KEY, Profil_ID TEXT, Node TEXT, Anzeige TEXT, LInfo TEXT,
  Kategorisierung_DoxisID TEXT, Dokumentart TEXT, Objekttyp_Name TEXT, Objekttyp_Detail TEXT, aktiv BIT,
  fuellbar BIT, Ordner TEXT, Stichwoerter TEXT);
CREATE TABLE DATEI (ID INTEGER PRIMARY KEY, Baum_Key TEXT, Name TEXT, Pfad TEXT, Datum DATETIME,
  Kategorisierung_Name TEXT, Subkategorisierung_Name TEXT, Ersteller TEXT, Strecke TEXT, Richtung TEXT,
  KMvon DOUBLE, KMbis DOUBLE, Dokumentenklasse TEXT, Dokumentart TEXT, Status TEXT, Objekt_Name TEXT,
  Objekttyp_Name TEXT, Objektdetail_Name TEXT, Stichwoerter TEXT, Auftragnehmer TEXT, Anlassdatum DATETIME,
  Nummer TEXT, Kategorisierung_DoxisID TEXT, Dokumentart_DoxisID TEXT, Objekt_DoxisID TEXT,
  Objekttyp_DoxisID TEXT, Objektdetail_DoxisID TEXT, Strecke_DoxisID TEXT);
