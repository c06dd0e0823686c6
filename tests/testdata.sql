-- A small project: two categories, sub-categories, two objects (one with a KName), a BAUM tree.
UPDATE PROJ_PARAM SET Bezeichnung='Neubau Nordbahn', PSP='P-4711', Ersteller='M. Muster', Abteilung='Abt. B',
  Bauprojektakte_GZ='GZ-1', Auftragnehmer='Bau AG', Gewerk='Tiefbau', Activ_KAT_ID=1, Activ_SUBKAT_ID=1,
  Activ_OBJ_ID=1 WHERE ID=1;
INSERT INTO HAUPTKATEGORIE VALUES (1, '01_Planung'), (2, '02_Bestand');
INSERT INTO DOXIS_Kategorisierung VALUES
  (1, '1|01', '01_Planung', 'Entwurf', 'NULL', 'Planung / Entwurf', '\01_Entwurf'),
  (2, '1|02', '01_Planung', 'Genehmigung', 'Bescheid', 'Planung / Genehmigung/Bescheid', '\02_Genehmigung'),
  (3, '2|01', '02_Bestand', 'Bauwerke', 'NULL', 'Bestand / Bauwerke', '\07_BestDoku');
INSERT INTO DOXIS_Dokumentart VALUES (1, 'Planung / Entwurf_Lageplan', 'CAT-11', 'Lageplan', 'DA-1', 'Planunterlage'),
  (2, NULL, 'CAT-21', 'Bauwerksbuch', 'DA-2', NULL);
INSERT INTO DOXIS_Objekttyp VALUES (1, 'Bauwerk', 'Bruecke', NULL, 'OT-1'), (2, 'Tunnel', NULL, NULL, 'OT-2');
INSERT INTO DOXIS_Objektdetail VALUES (1, 'OT-1', 'Ueberbau', 'OD-1');
INSERT INTO OBJ_PARAM VALUES
  ('01', 'BR', 'Bruecke', 'S-1', '4010', 'Nordbahn', 'km aufsteigend', 12.5, 13.25, 'Bruecke A', NULL, 'OBJ-1'),
  ('02', 'TU', 'Tunnel', 'S-2', '4020', 'Suedbahn', 'unabhängig', 1, 2, 'Tunnel B', 'K1', 'OBJ-2');
INSERT INTO BAUM VALUES
  (1, '1|01|BR', '1', 'Plaene', NULL, NULL, '-', NULL, NULL, 1, 0, '\10_Plaene\', NULL),
  (2, '1|01|BR', '1,1', 'Lageplan', NULL, NULL, 'Lageplan', 'Bruecke', 'Ueberbau', 1, 1, '\10_Plaene\11_Lage$\', 'Plan'),
  (3, '1|01|TU', '1', 'Lageplan', NULL, NULL, 'Lageplan', 'Tunnel', NULL, 1, 1, '\20_Lage$\', NULL),
  (4, '2|01|TU', '1', 'Bauwerksbuch', NULL, 'CAT-21', 'Bauwerksbuch', 'Tunnel', NULL, 1, 1, '\Buch$\', NULL);
