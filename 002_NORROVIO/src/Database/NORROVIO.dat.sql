-- NORROVIO.dat: the catalogue the program reads (read only), as SQL for SQLite.
-- The build turns this file into NORROVIO.dat beside NORROVIO.exe (Database.targets). Column names
-- follow the program's queries and entity classes, named per table below; the values are plain
-- invented engineering values, no vendor catalogue data.
-- Jet types as the program's own DDL writes them: LONG, SHORT, DOUBLE, BIT, TEXT(n), MEMO, DATETIME.

-- Getriebe_Baureihen: 004 Entities/GetriebeBaureihe.vb, GetriebeRepository.InitGetriebe (join on Serie, Getriebetyp_PF), InitGetriebeOptionBaureihePrioRegel (Serie, PrioRegel)
CREATE TABLE [Getriebe_Baureihen] (
    [Serie] TEXT(10) NOT NULL,
    [Link] TEXT(255),
    [Getriebetyp_PF] TEXT(10),
    [Sortierung] LONG,
    [MDA] BIT,
    [Getriebelinie_PF] TEXT(50),
    [Schmierstoff] TEXT(50),
    [Viskositaet] TEXT(50),
    [PrioRegel] TEXT(255),
    [Grafik_Produktfilter] TEXT(50),
    [Beschreibung_Produktfilter] TEXT(50),
    [Geraeusch] TEXT(10),
    [Grenzlebensdauer_Kunde] LONG,
    [Grenzlebensdauer_Experte] LONG,
    [VorzugVerdrehspiel] TEXT(10),
    [VorzugSchmierung] TEXT(10),
    [VorzugAbtriebswelle] TEXT(10),
    [VorzugAntrieb] TEXT(10),
    [Neues_Thermikmodell] BIT,
    [Spanntyp] TEXT(10),
    PRIMARY KEY ([Serie])
);
INSERT INTO [Getriebe_Baureihen] ([Serie], [Link], [Getriebetyp_PF], [Sortierung], [MDA], [Getriebelinie_PF], [Schmierstoff], [Viskositaet], [PrioRegel], [Grafik_Produktfilter], [Beschreibung_Produktfilter], [Geraeusch], [Grenzlebensdauer_Kunde], [Grenzlebensdauer_Experte], [VorzugVerdrehspiel], [VorzugSchmierung], [VorzugAbtriebswelle], [VorzugAntrieb], [Neues_Thermikmodell], [Spanntyp]) VALUES
    ('NP', 'https://www.norrovio.example/getriebe/np', 'KA', 1, 1, 'Economy', 'Fett', 'ISO VG 220', 'S;1', 'np.png', 'Baureihe_NP_Beschreibung', 'l', 20000, 30000, '1', 'F', 'A', '1', 1, 'SK'),
    ('NW', 'https://www.norrovio.example/getriebe/nw', 'W', 2, 1, 'Precision', 'Oel', 'ISO VG 150', 'S;1', 'nw.png', 'Baureihe_NW_Beschreibung', 'sl', 20000, 30000, '1', 'O', 'A', '1', 1, 'SK');

-- Getriebe: 004 Entities/Getriebe.vb (Dapper) and the identical structure of Getriebe_Benutzer in 002 DBUpdate/Update_1_01_GetriebeBenutzerAnlegen.vb; Kennung filters the edition (GetriebeRepository.GetGültigeGetriebekennungen: A customer, V sales agent, I internal, S internal in expert mode)
CREATE TABLE [Getriebe] (
    [Produktschluessel] TEXT(30) NOT NULL,
    [Serie] TEXT(10),
    [Baugroesse] LONG,
    [Uebersetzung] DOUBLE,
    [OP_Ver] TEXT(1),
    [OP_S] TEXT(1),
    [OP_Obf] TEXT(1),
    [OP_AbW] TEXT(1),
    [OP_AbF] TEXT(1),
    [OP_AntrSys] TEXT(1),
    [OP_Spa] TEXT(1),
    [OP_An] TEXT(1),
    [AnzStufen] LONG,
    [ST_MW] TEXT(5),
    [D30] LONG,
    [Kennung] TEXT(1),
    [i_antrieb] SHORT,
    [i_winkel] SHORT,
    [i_abtrieb] SHORT,
    [Serie_Festigkeit] TEXT(10),
    [Serie_Lagerung] TEXT(10),
    [Serie_Planet] TEXT(10),
    [Baugroesse_Planet] LONG,
    [Typ_Stufen] LONG,
    [OP_An_Text] TEXT(50),
    [Vorzugsgetriebe] BIT,
    [Lambda] DOUBLE,
    [J1] DOUBLE,
    [J1_Dynamik] DOUBLE,
    [T2N] DOUBLE,
    [T2max] DOUBLE,
    [T2Not] DOUBLE,
    [n1max] DOUBLE,
    [n1_50_T2N] DOUBLE,
    [n1_100_T2N] DOUBLE,
    [Verdrehspiel] DOUBLE,
    [Masse] DOUBLE,
    [cT2] DOUBLE,
    [cT2_Dynamik] DOUBLE,
    [Daempfung_Dynamik] DOUBLE,
    [Wirkungsgrad] DOUBLE,
    [Frmax_Ab] DOUBLE,
    [Famax_Ab] DOUBLE,
    [anbau_wellend_min] DOUBLE,
    [anbau_wellend_max] DOUBLE,
    [anbau_zentrierd_min] DOUBLE,
    [anbau_zentrierd_max] DOUBLE,
    [anbau_minlaenge] DOUBLE,
    [anbau_biege] DOUBLE,
    [d_motor_st] LONG,
    [breite_huelse] LONG,
    [Grafikname] TEXT(50),
    [Schutzart] TEXT(10),
    [Faktor_e] DOUBLE,
    [T1_leer] DOUBLE,
    [Kippsteifigkeit] DOUBLE,
    [n1_Grenz_Dicht] DOUBLE,
    [Status_CAD] BIT,
    [an_zd] DOUBLE,
    [an_re] DOUBLE,
    [an_lges] DOUBLE,
    [an_zl] DOUBLE,
    [an_db] DOUBLE,
    [an_st_wl] DOUBLE,
    [Geraeusch] TEXT(50),
    [Preis] LONG,
    [Flansch_Std] BIT,
    [Gewicht_ohne_Flansch] DOUBLE,
    [Referenz_Spannsystem] BIT,
    [Lifecycle_Status] LONG,
    PRIMARY KEY ([Produktschluessel])
);
INSERT INTO [Getriebe] ([Produktschluessel], [Serie], [Baugroesse], [Uebersetzung], [OP_Ver], [OP_S], [OP_Obf], [OP_AbW], [OP_AbF], [OP_AntrSys], [OP_Spa], [OP_An], [AnzStufen], [ST_MW], [D30], [Kennung], [i_antrieb], [i_winkel], [i_abtrieb], [Serie_Festigkeit], [Serie_Lagerung], [Serie_Planet], [Baugroesse_Planet], [Typ_Stufen], [OP_An_Text], [Vorzugsgetriebe], [Lambda], [J1], [J1_Dynamik], [T2N], [T2max], [T2Not], [n1max], [n1_50_T2N], [n1_100_T2N], [Verdrehspiel], [Masse], [cT2], [cT2_Dynamik], [Daempfung_Dynamik], [Wirkungsgrad], [Frmax_Ab], [Famax_Ab], [anbau_wellend_min], [anbau_wellend_max], [anbau_zentrierd_min], [anbau_zentrierd_max], [anbau_minlaenge], [anbau_biege], [d_motor_st], [breite_huelse], [Grafikname], [Schutzart], [Faktor_e], [T1_leer], [Kippsteifigkeit], [n1_Grenz_Dicht], [Status_CAD], [an_zd], [an_re], [an_lges], [an_zl], [an_db], [an_st_wl], [Geraeusch], [Preis], [Flansch_Std], [Gewicht_ohne_Flansch], [Referenz_Spannsystem], [Lifecycle_Status]) VALUES
    ('NP060-5-1A', 'NP', 60, 5.0, '1', 'S', '1', 'A', '1', '1', '1', 'A', 1, '14', 14, 'A', 5, 0, 1, 'NP', 'NP', 'NP', 60, 1, 'D14', 1, 5.0, 0.16, 0.16, 32.0, 51.2, 80.0, 6000.0, 4200, 3000, 8.0, 1.4, 3.2, 3.2, 0.05, 97.0, 2400.0, 2100.0, 6.0, 14.0, 30.0, 60.0, 20.0, 10.0, 14, 20, 'np60.png', 'IP54', 1.0, 0.01, 90.0, 6000.0, 1, 50.0, 30.0, 40.0, 4.0, 75.0, 30.0, NULL, 600, 1, 1.19, 1, 0),
    ('NP060-10-1A', 'NP', 60, 10.0, '1', 'S', '1', 'A', '1', '1', '1', 'A', 1, '14', 14, 'A', 10, 0, 1, 'NP', 'NP', 'NP', 60, 1, 'D14', 0, 5.0, 0.12, 0.12, 28.0, 44.8, 70.0, 6000.0, 4200, 3000, 8.0, 1.4, 3.0, 3.0, 0.05, 97.0, 2400.0, 2100.0, 6.0, 14.0, 30.0, 60.0, 20.0, 10.0, 14, 20, 'np60.png', 'IP54', 1.0, 0.01, 90.0, 6000.0, 1, 50.0, 30.0, 40.0, 4.0, 75.0, 30.0, NULL, 600, 1, 1.19, 1, 0),
    ('NP090-5-1B', 'NP', 90, 5.0, '1', 'S', '1', 'B', '1', '1', '1', 'A', 1, '19', 19, 'A', 5, 0, 1, 'NP', 'NP', 'NP', 90, 1, 'D19', 1, 5.0, 0.61, 0.61, 90.0, 144.0, 225.0, 5000.0, 3500, 2500, 6.0, 3.6, 11.0, 11.0, 0.05, 97.0, 3600.0, 3150.0, 6.0, 19.0, 30.0, 90.0, 20.0, 15.0, 19, 30, 'np90.png', 'IP65', 1.0, 0.015, 135.0, 5000.0, 1, 80.0, 45.0, 55.0, 4.0, 105.0, 30.0, NULL, 900, 1, 3.06, 1, 0),
    ('NP090-25-2A', 'NP', 90, 25.0, '1', 'S', '1', 'A', '1', '1', '1', 'A', 2, '19', 19, 'A', 5, 0, 1, 'NP', 'NP', 'NP', 90, 2, 'D19', 0, 5.0, 0.28, 0.28, 95.0, 152.0, 237.5, 5000.0, 3500, 2500, 8.0, 4.3, 10.0, 10.0, 0.05, 94.0, 3600.0, 3150.0, 6.0, 19.0, 30.0, 90.0, 20.0, 15.0, 19, 30, 'np90.png', 'IP65', 1.0, 0.015, 135.0, 5000.0, 1, 80.0, 45.0, 55.0, 4.0, 105.0, 30.0, NULL, 900, 1, 3.65, 1, 0),
    ('NW060-5-2A', 'NW', 60, 5.0, '1', 'S', '1', 'A', '1', '1', '1', 'A', 2, '14', 14, 'A', 5, 1, 1, 'NW', 'NW', 'NW', 60, 2, 'D14', 1, 5.0, 0.33, 0.33, 30.0, 48.0, 75.0, 4500.0, 3150, 2250, 10.0, 2.2, 2.8, 2.8, 0.05, 94.0, 2400.0, 2100.0, 6.0, 14.0, 30.0, 60.0, 20.0, 10.0, 14, 20, 'nw60.png', 'IP54', 1.0, 0.01, 90.0, 4500.0, 1, 50.0, 30.0, 40.0, 4.0, 75.0, 30.0, NULL, 600, 1, 1.87, 1, 0),
    ('NW060-10-2B', 'NW', 60, 10.0, '1', 'S', '1', 'B', '1', '1', '1', 'A', 2, '14', 14, 'A', 5, 1, 1, 'NW', 'NW', 'NW', 60, 2, 'D14', 0, 5.0, 0.25, 0.25, 30.0, 48.0, 75.0, 4500.0, 3150, 2250, 10.0, 2.2, 2.8, 2.8, 0.05, 94.0, 2400.0, 2100.0, 6.0, 14.0, 30.0, 60.0, 20.0, 10.0, 14, 20, 'nw60.png', 'IP54', 1.0, 0.01, 90.0, 4500.0, 1, 50.0, 30.0, 40.0, 4.0, 75.0, 30.0, NULL, 600, 1, 1.87, 1, 0),
    ('NW090-5-2A', 'NW', 90, 5.0, '1', 'S', '1', 'A', '1', '1', '1', 'A', 2, '19', 19, 'A', 5, 1, 1, 'NW', 'NW', 'NW', 90, 2, 'D19', 1, 5.0, 1.1, 1.1, 85.0, 136.0, 212.5, 4000.0, 2800, 2000, 8.0, 5.1, 9.5, 9.5, 0.05, 94.0, 3600.0, 3150.0, 6.0, 19.0, 30.0, 90.0, 20.0, 15.0, 19, 30, 'nw90.png', 'IP65', 1.0, 0.015, 135.0, 4000.0, 1, 80.0, 45.0, 55.0, 4.0, 105.0, 30.0, NULL, 900, 1, 4.33, 1, 0),
    ('NW090-10-2A', 'NW', 90, 10.0, '1', 'S', '1', 'A', '1', '1', '1', 'A', 2, '19', 19, 'A', 5, 1, 1, 'NW', 'NW', 'NW', 90, 2, 'D19', 0, 5.0, 0.82, 0.82, 85.0, 136.0, 212.5, 4000.0, 2800, 2000, 8.0, 5.1, 9.5, 9.5, 0.05, 94.0, 3600.0, 3150.0, 6.0, 19.0, 30.0, 90.0, 20.0, 15.0, 19, 30, 'nw90.png', 'IP65', 1.0, 0.015, 135.0, 4000.0, 1, 80.0, 45.0, 55.0, 4.0, 105.0, 30.0, NULL, 900, 1, 4.33, 1, 0),
    ('NP060-5-1K', 'NP', 60, 5.0, '1', 'S', '1', 'K', '1', '1', '1', 'A', 1, '14', 14, 'V', 5, 0, 1, 'NP', 'NP', 'NP', 60, 1, 'D14', 1, 5.0, 0.16, 0.16, 32.0, 51.2, 80.0, 6000.0, 4200, 3000, 8.0, 1.4, 3.2, 3.2, 0.05, 97.0, 2400.0, 2100.0, 6.0, 14.0, 30.0, 60.0, 20.0, 10.0, 14, 20, 'np60.png', 'IP54', 1.0, 0.01, 90.0, 6000.0, 1, 50.0, 30.0, 40.0, 4.0, 75.0, 30.0, NULL, 600, 1, 1.19, 1, 0),
    ('NP090-5-1M', 'NP', 90, 5.0, '1', 'S', '1', 'M', '1', '1', '1', 'A', 1, '19', 19, 'I', 5, 0, 1, 'NP', 'NP', 'NP', 90, 1, 'D19', 1, 5.0, 0.61, 0.61, 90.0, 144.0, 225.0, 5000.0, 3500, 2500, 6.0, 3.6, 11.0, 11.0, 0.05, 97.0, 3600.0, 3150.0, 6.0, 19.0, 30.0, 90.0, 20.0, 15.0, 19, 30, 'np90.png', 'IP65', 1.0, 0.015, 135.0, 5000.0, 1, 80.0, 45.0, 55.0, 4.0, 105.0, 30.0, NULL, 900, 1, 3.06, 1, 0),
    ('NW090-5-2B', 'NW', 90, 5.0, '1', 'S', '1', 'B', '1', '1', '1', 'A', 2, '19', 19, 'S', 5, 1, 1, 'NW', 'NW', 'NW', 90, 2, 'D19', 1, 5.0, 1.1, 1.1, 85.0, 136.0, 212.5, 4000.0, 2800, 2000, 8.0, 5.1, 9.5, 9.5, 0.05, 94.0, 3600.0, 3150.0, 6.0, 19.0, 30.0, 90.0, 20.0, 15.0, 19, 30, 'nw90.png', 'IP65', 1.0, 0.015, 135.0, 4000.0, 1, 80.0, 45.0, 55.0, 4.0, 105.0, 30.0, NULL, 900, 1, 4.33, 1, 0);

-- Getriebe_Optionen: 004 Entities/GetriebeOption.vb; GetriebeRepository.InitGetriebeOptionPrioRegel (Feldname, PrioRegel)
CREATE TABLE [Getriebe_Optionen] (
    [OptionID] LONG,
    [Sort] LONG,
    [Feldname] TEXT(50),
    [SprachCode] TEXT(50),
    [PrioRegel] TEXT(255),
    [Kommentar] TEXT(255),
    PRIMARY KEY ([OptionID])
);
INSERT INTO [Getriebe_Optionen] ([OptionID], [Sort], [Feldname], [SprachCode], [PrioRegel], [Kommentar]) VALUES
    (1, 1, 'OP_AbW', 'Option_Abtriebswelle', 'A;B;C;K;M', NULL),
    (2, 2, 'OP_Spa', 'Option_Spannsystem', '1;2', NULL),
    (3, 3, 'OP_An', 'Option_Antrieb', 'A;B', NULL);

-- Getriebe_Verlustparameter: SELECT in GetriebeRepository.InitGetriebeVerlustparameter (Baureihe As Serie, Temperatur As T, A..F); entity Entities/GetriebeVerlustparameter.vb
CREATE TABLE [Getriebe_Verlustparameter] (
    [Baureihe] TEXT(10),
    [Baugroesse] LONG,
    [Uebersetzung] DOUBLE,
    [Schmierung] TEXT(10),
    [D30] DOUBLE,
    [Temperatur] DOUBLE,
    [A] DOUBLE,
    [B] DOUBLE,
    [C] DOUBLE,
    [D] DOUBLE,
    [E] DOUBLE,
    [F] DOUBLE
);
INSERT INTO [Getriebe_Verlustparameter] ([Baureihe], [Baugroesse], [Uebersetzung], [Schmierung], [D30], [Temperatur], [A], [B], [C], [D], [E], [F]) VALUES
    ('NP', 60, 5.0, 'F', 14.0, -20.0, 0.04, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NP', 60, 5.0, 'F', 14.0, 20.0, 0.03, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NP', 60, 5.0, 'F', 14.0, 60.0, 0.02, 0.0004, 0.0, 0.0, 0.0, 0.0),
    ('NP', 60, 10.0, 'F', 14.0, -20.0, 0.04, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NP', 60, 10.0, 'F', 14.0, 20.0, 0.03, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NP', 60, 10.0, 'F', 14.0, 60.0, 0.02, 0.0004, 0.0, 0.0, 0.0, 0.0),
    ('NP', 90, 5.0, 'F', 19.0, -20.0, 0.06, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NP', 90, 5.0, 'F', 19.0, 20.0, 0.045, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NP', 90, 5.0, 'F', 19.0, 60.0, 0.03, 0.0004, 0.0, 0.0, 0.0, 0.0),
    ('NP', 90, 25.0, 'F', 19.0, -20.0, 0.06, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NP', 90, 25.0, 'F', 19.0, 20.0, 0.045, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NP', 90, 25.0, 'F', 19.0, 60.0, 0.03, 0.0004, 0.0, 0.0, 0.0, 0.0),
    ('NW', 60, 5.0, 'O', 14.0, -20.0, 0.04, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NW', 60, 5.0, 'O', 14.0, 20.0, 0.03, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NW', 60, 5.0, 'O', 14.0, 60.0, 0.02, 0.0004, 0.0, 0.0, 0.0, 0.0),
    ('NW', 60, 10.0, 'O', 14.0, -20.0, 0.04, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NW', 60, 10.0, 'O', 14.0, 20.0, 0.03, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NW', 60, 10.0, 'O', 14.0, 60.0, 0.02, 0.0004, 0.0, 0.0, 0.0, 0.0),
    ('NW', 90, 5.0, 'O', 19.0, -20.0, 0.06, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NW', 90, 5.0, 'O', 19.0, 20.0, 0.045, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NW', 90, 5.0, 'O', 19.0, 60.0, 0.03, 0.0004, 0.0, 0.0, 0.0, 0.0),
    ('NW', 90, 10.0, 'O', 19.0, -20.0, 0.06, 0.0008, 0.0, 0.0, 0.01, 0.0),
    ('NW', 90, 10.0, 'O', 19.0, 20.0, 0.045, 0.0006, 0.0, 0.0, 0.005, 0.0),
    ('NW', 90, 10.0, 'O', 19.0, 60.0, 0.03, 0.0004, 0.0, 0.0, 0.0, 0.0);

-- Getriebe_Leitwerte: SELECT in GetriebeRepository.InitGetriebeLeitwerte (q_Katalog As q_Katalogmodell)
CREATE TABLE [Getriebe_Leitwerte] (
    [Baureihe] TEXT(10),
    [Baugroesse] LONG,
    [Uebersetzung] DOUBLE,
    [q_Katalog] DOUBLE
);
INSERT INTO [Getriebe_Leitwerte] ([Baureihe], [Baugroesse], [Uebersetzung], [q_Katalog]) VALUES
    ('NP', 60, 5.0, 0.4),
    ('NP', 60, 10.0, 0.4),
    ('NP', 90, 5.0, 0.6),
    ('NP', 90, 25.0, 0.6),
    ('NW', 60, 5.0, 0.4),
    ('NW', 60, 10.0, 0.4),
    ('NW', 90, 5.0, 0.6),
    ('NW', 90, 10.0, 0.6);

-- Getriebe_Schmierstoff: 004 Entities/GetriebeSchmierstoff.vb
CREATE TABLE [Getriebe_Schmierstoff] (
    [Schmierstoff] TEXT(50),
    [f1_Untergrenze] DOUBLE,
    [f2_Untergrenze] DOUBLE,
    [f1_Obergrenze] DOUBLE,
    [f2_Obergrenze] DOUBLE,
    PRIMARY KEY ([Schmierstoff])
);
INSERT INTO [Getriebe_Schmierstoff] ([Schmierstoff], [f1_Untergrenze], [f2_Untergrenze], [f1_Obergrenze], [f2_Obergrenze]) VALUES
    ('Fett', 0.8, 0.9, 1.2, 1.1),
    ('Oel', 0.85, 0.9, 1.15, 1.1);

-- Getriebe_Tieftemperatur: 004 Entities/GetriebeTieftemperatur.vb (cubic a*t^3 + b*t^2 + c*t + d per oil viscosity)
CREATE TABLE [Getriebe_Tieftemperatur] (
    [Viskositaet] TEXT(50),
    [a] DOUBLE,
    [b] DOUBLE,
    [c] DOUBLE,
    [d] DOUBLE,
    PRIMARY KEY ([Viskositaet])
);
INSERT INTO [Getriebe_Tieftemperatur] ([Viskositaet], [a], [b], [c], [d]) VALUES
    ('ISO VG 220', -1e-05, 0.0009, -0.03, 1.4),
    ('ISO VG 150', -8e-06, 0.0007, -0.025, 1.3);

-- Getriebe_Werkstoff: 004 Entities/GetriebeWerkstoff.vb
CREATE TABLE [Getriebe_Werkstoff] (
    [Werkstoff] TEXT(50),
    [Werkstoffgruppe] TEXT(50),
    [GruppenID] DOUBLE,
    [Zugfestigkeit] DOUBLE,
    [Streckgrenze] DOUBLE,
    [Bruchdehnung] DOUBLE,
    [d_NB_Rm] DOUBLE,
    [d_NB_Re] DOUBLE,
    [d_NB_A] DOUBLE,
    [adm] DOUBLE,
    [adp] DOUBLE,
    [ada] DOUBLE,
    [Dichte] DOUBLE,
    PRIMARY KEY ([Werkstoff])
);
INSERT INTO [Getriebe_Werkstoff] ([Werkstoff], [Werkstoffgruppe], [GruppenID], [Zugfestigkeit], [Streckgrenze], [Bruchdehnung], [d_NB_Rm], [d_NB_Re], [d_NB_A], [adm], [adp], [ada], [Dichte]) VALUES
    ('42CrMo4', 'Vergütungsstahl', 1.0, 1000.0, 750.0, 11.0, 16.0, 16.0, 16.0, 0.44, 0.34, 0.0, 7850.0),
    ('C45', 'Vergütungsstahl', 1.0, 650.0, 430.0, 16.0, 16.0, 16.0, 16.0, 0.44, 0.34, 0.0, 7850.0),
    ('AlZnMgCu1,5', 'Aluminium', 3.0, 540.0, 470.0, 7.0, 40.0, 40.0, 40.0, 0.0, 0.0, 0.0, 2800.0);

-- Getriebe_Lager: 004 Entities/GetriebeLager.vb (Lager_name unique: loaded into a dictionary)
CREATE TABLE [Getriebe_Lager] (
    [Lager_name] TEXT(50),
    [Lager_art] TEXT(50),
    [Lager_Lagerluft] TEXT(10),
    [Lager_cdyn] DOUBLE,
    [Lager_cstat] DOUBLE,
    [Lager_e] DOUBLE,
    [Lager_f0] DOUBLE,
    [Lager_y0] DOUBLE,
    [Lager_x0] DOUBLE,
    [Lager_x1] DOUBLE,
    [Lager_x2] DOUBLE,
    [Lager_y1] DOUBLE,
    [Lager_y2] DOUBLE,
    [P] DOUBLE,
    [Lager_Faktor_X0] DOUBLE,
    [Lager_Faktor_Y0] DOUBLE,
    [Lager_S0_grenz] DOUBLE,
    [Lager_alpha] DOUBLE,
    PRIMARY KEY ([Lager_name])
);
INSERT INTO [Getriebe_Lager] ([Lager_name], [Lager_art], [Lager_Lagerluft], [Lager_cdyn], [Lager_cstat], [Lager_e], [Lager_f0], [Lager_y0], [Lager_x0], [Lager_x1], [Lager_x2], [Lager_y1], [Lager_y2], [P], [Lager_Faktor_X0], [Lager_Faktor_Y0], [Lager_S0_grenz], [Lager_alpha]) VALUES
    ('6005', 'Rillenkugellager', 'CN', 11900.0, 6550.0, 0.3, 14.0, 0.0, 0.6, 1.0, 0.56, 0.0, 1.5, 3.0, 0.6, 0.5, 1.0, 0.0),
    ('6008', 'Rillenkugellager', 'CN', 17800.0, 11600.0, 0.3, 14.0, 0.0, 0.6, 1.0, 0.56, 0.0, 1.5, 3.0, 0.6, 0.5, 1.0, 0.0),
    ('32008X', 'Kegelrollenlager', 'CN', 71500.0, 98000.0, 0.43, 0.0, 0.0, 0.5, 1.0, 0.4, 0.0, 1.4, 3.3333333333333335, 0.5, 0.8, 1.0, 15.0),
    ('32010X', 'Kegelrollenlager', 'CN', 84200.0, 120000.0, 0.43, 0.0, 0.0, 0.5, 1.0, 0.4, 0.0, 1.4, 3.3333333333333335, 0.5, 0.8, 1.0, 15.0),
    ('NA4902', 'Nadellager', 'CN', 11000.0, 15500.0, 0.43, 0.0, 0.0, 0.5, 1.0, 0.4, 0.0, 1.4, 3.3333333333333335, 0.5, 0.8, 1.0, 15.0);

-- Getriebe_Abtrieb_Kerben_DIN: 004 Entities/Getriebe_Abtrieb_Kerben_DIN.vb
CREATE TABLE [Getriebe_Abtrieb_Kerben_DIN] (
    [KerbID] DOUBLE,
    [Kerbart] TEXT(50),
    [KerbartID] DOUBLE,
    [Da] DOUBLE,
    [Di] DOUBLE,
    [GEF_zd] DOUBLE,
    [GEF_b] DOUBLE,
    [GEF_t] DOUBLE,
    [EF_zd] DOUBLE,
    [EF_b] DOUBLE,
    [Hohlwelle] BIT,
    PRIMARY KEY ([KerbID])
);
INSERT INTO [Getriebe_Abtrieb_Kerben_DIN] ([KerbID], [Kerbart], [KerbartID], [Da], [Di], [GEF_zd], [GEF_b], [GEF_t], [EF_zd], [EF_b], [Hohlwelle]) VALUES
    (1.0, 'Passfeder', 1.0, 16.0, 0.0, 1.8, 1.7, 1.9, 1.6, 1.5, 0),
    (2.0, 'Absatz', 2.0, 22.0, 16.0, 1.6, 1.5, 1.7, 1.4, 1.3, 0),
    (3.0, 'Passfeder', 1.0, 22.0, 0.0, 1.8, 1.7, 1.9, 1.6, 1.5, 0),
    (4.0, 'Absatz', 2.0, 32.0, 22.0, 1.6, 1.5, 1.7, 1.4, 1.3, 0);

-- Getriebe_Abtrieb_Kerben_FKM: 004 Entities/Getriebe_Abtrieb_Kerben_FKM.vb
CREATE TABLE [Getriebe_Abtrieb_Kerben_FKM] (
    [KerbID] DOUBLE,
    [KerbartID] DOUBLE,
    [Kerbart] TEXT(50),
    [Da2] DOUBLE,
    [Da1] DOUBLE,
    [Di] DOUBLE,
    [R] DOUBLE,
    [Rz] DOUBLE,
    PRIMARY KEY ([KerbID])
);
INSERT INTO [Getriebe_Abtrieb_Kerben_FKM] ([KerbID], [KerbartID], [Kerbart], [Da2], [Da1], [Di], [R], [Rz]) VALUES
    (1.0, 1.0, 'Passfeder', 16.0, 16.0, 0.0, 0.4, 6.3),
    (2.0, 2.0, 'Absatz', 22.0, 16.0, 0.0, 1.0, 6.3),
    (3.0, 1.0, 'Passfeder', 22.0, 22.0, 0.0, 0.4, 6.3),
    (4.0, 2.0, 'Absatz', 32.0, 22.0, 0.0, 1.0, 6.3);

-- Getriebe_Abtrieb: 004 Entities/GetriebeAbtrieb.vb; GetriebeRepository.InitGetriebeAbtrieb orders by abtrieb_typ, abtrieb_bg, abtrieb_op_abf, abtrieb_op_abw, abtrieb_stufentyp
CREATE TABLE [Getriebe_Abtrieb] (
    [Abtrieb_typ] TEXT(10),
    [Abtrieb_bg] LONG,
    [Abtrieb_stufentyp] DOUBLE,
    [Abtrieb_op_abf] TEXT(1),
    [Abtrieb_op_abw] TEXT(1),
    [Abtrieb_lager_a] TEXT(50),
    [Lager_a_korrektur] DOUBLE,
    [Abtrieb_lager_b] TEXT(50),
    [Lager_b_korrektur] DOUBLE,
    [Abtrieb_anordnung] TEXT(10),
    [Abtrieb_lager_b_a] DOUBLE,
    [Abtrieb_la] DOUBLE,
    [Abtrieb_lb] DOUBLE,
    [Abtrieb_Mk_max] DOUBLE,
    [Abtrieb_Fa_max] DOUBLE,
    [Abtrieb_Fv] DOUBLE,
    [Abtrieb_material] TEXT(50),
    [Abtrieb_l3] DOUBLE,
    [Abtrieb_l4] DOUBLE,
    [abtrieb_l5] DOUBLE,
    [Abtrieb_l6] DOUBLE,
    [Abtrieb_b1] DOUBLE,
    [Abtrieb_k1_lk] DOUBLE,
    [Abtrieb_k1_FKM_ID] DOUBLE,
    [Abtrieb_k1_DIN_ID] DOUBLE,
    [Abtrieb_k2_lk] DOUBLE,
    [Abtrieb_k2_FKM_ID] DOUBLE,
    [Abtrieb_k2_DIN_ID] DOUBLE,
    [Abtrieb_k2_rz] DOUBLE,
    [Abtrieb_k3_lk] DOUBLE,
    [Abtrieb_k3_FKM_ID] DOUBLE,
    [Abtrieb_k3_DIN_ID] DOUBLE,
    [Abtrieb_k3_intern] BIT,
    [Abtrieb_dr] DOUBLE,
    [Abtrieb_Rm] DOUBLE,
    [Abtrieb_Re] DOUBLE,
    [Passfeder_korrektur] DOUBLE,
    [Abtrieb_t1] DOUBLE,
    [Abtrieb_r] DOUBLE,
    [D3_OP8] DOUBLE,
    [D4_OP8] DOUBLE,
    [R_OP8] DOUBLE,
    [Kerbart_Pos2] TEXT(20),
    [DSS] TEXT(10),
    [Rev] LONG
);
INSERT INTO [Getriebe_Abtrieb] ([Abtrieb_typ], [Abtrieb_bg], [Abtrieb_stufentyp], [Abtrieb_op_abf], [Abtrieb_op_abw], [Abtrieb_lager_a], [Lager_a_korrektur], [Abtrieb_lager_b], [Lager_b_korrektur], [Abtrieb_anordnung], [Abtrieb_lager_b_a], [Abtrieb_la], [Abtrieb_lb], [Abtrieb_Mk_max], [Abtrieb_Fa_max], [Abtrieb_Fv], [Abtrieb_material], [Abtrieb_l3], [Abtrieb_l4], [abtrieb_l5], [Abtrieb_l6], [Abtrieb_b1], [Abtrieb_k1_lk], [Abtrieb_k1_FKM_ID], [Abtrieb_k1_DIN_ID], [Abtrieb_k2_lk], [Abtrieb_k2_FKM_ID], [Abtrieb_k2_DIN_ID], [Abtrieb_k2_rz], [Abtrieb_k3_lk], [Abtrieb_k3_FKM_ID], [Abtrieb_k3_DIN_ID], [Abtrieb_k3_intern], [Abtrieb_dr], [Abtrieb_Rm], [Abtrieb_Re], [Passfeder_korrektur], [Abtrieb_t1], [Abtrieb_r], [D3_OP8], [D4_OP8], [R_OP8], [Kerbart_Pos2], [DSS], [Rev]) VALUES
    ('NP', 60, 1.0, '1', 'A', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NP', 60, 1.0, '1', 'B', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NP', 60, 2.0, '1', 'A', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NP', 60, 2.0, '1', 'B', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NP', 90, 1.0, '1', 'A', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NP', 90, 1.0, '1', 'B', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NP', 90, 2.0, '1', 'A', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NP', 90, 2.0, '1', 'B', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 60, 1.0, '1', 'A', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 60, 1.0, '1', 'B', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 60, 2.0, '1', 'A', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 60, 2.0, '1', 'B', '6005', 1.0, '32008X', 1.0, 'O', 40.0, 20.0, 60.0, 150.0, 2500.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 5.0, 8.0, 1.0, 1.0, 18.0, 2.0, 2.0, 6.3, 30.0, 2.0, 2.0, 0, 16.0, 1000.0, 750.0, 1.0, 3.0, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 90, 1.0, '1', 'A', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 90, 1.0, '1', 'B', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 90, 2.0, '1', 'A', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1),
    ('NW', 90, 2.0, '1', 'B', '6008', 1.0, '32010X', 1.0, 'O', 55.0, 28.0, 83.0, 400.0, 4800.0, 0.0, '42CrMo4', 10.0, 12.0, 14.0, 16.0, 6.0, 8.0, 3.0, 3.0, 18.0, 4.0, 4.0, 6.3, 30.0, 4.0, 4.0, 0, 22.0, 1000.0, 750.0, 1.0, 3.5, 0.4, 0.0, 0.0, 0.0, 'Absatz', 'DSS1', 1);

-- Getriebe_Planet: 004 Entities/GetriebePlanet.vb
CREATE TABLE [Getriebe_Planet] (
    [Planet_typ] TEXT(10),
    [Planet_bg] LONG,
    [Planet_i_g] DOUBLE,
    [Planet_anz_stufen] DOUBLE,
    [planet_s1_lager] TEXT(50),
    [planet_s1_korrektur] DOUBLE,
    [planet_s1_anzahl] LONG,
    [planet_s1_i] DOUBLE,
    [planet_s1_lkr] DOUBLE,
    [planet_s1_Fr_pmax] LONG,
    [planet_s2_lager] TEXT(50),
    [planet_s2_korrektur] DOUBLE,
    [planet_s2_anzahl] LONG,
    [planet_s2_i] DOUBLE,
    [planet_s2_lkr] DOUBLE,
    [planet_s2_Fr_pmax] LONG,
    [planet_s3_lager] TEXT(50),
    [planet_s3_korrektur] DOUBLE,
    [planet_s3_anzahl] LONG,
    [planet_s3_i] DOUBLE,
    [planet_s3_lkr] DOUBLE,
    [planet_s3_Fr_pmax] LONG
);
INSERT INTO [Getriebe_Planet] ([Planet_typ], [Planet_bg], [Planet_i_g], [Planet_anz_stufen], [planet_s1_lager], [planet_s1_korrektur], [planet_s1_anzahl], [planet_s1_i], [planet_s1_lkr], [planet_s1_Fr_pmax], [planet_s2_lager], [planet_s2_korrektur], [planet_s2_anzahl], [planet_s2_i], [planet_s2_lkr], [planet_s2_Fr_pmax], [planet_s3_lager], [planet_s3_korrektur], [planet_s3_anzahl], [planet_s3_i], [planet_s3_lkr], [planet_s3_Fr_pmax]) VALUES
    ('NP', 60, 5.0, 1.0, 'NA4902', 1.0, 3, 5.0, 10.0, 3000, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    ('NP', 60, 10.0, 1.0, 'NA4902', 1.0, 3, 10.0, 10.0, 3000, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    ('NP', 90, 5.0, 1.0, 'NA4902', 1.0, 3, 5.0, 14.0, 6000, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    ('NP', 90, 25.0, 2.0, 'NA4902', 1.0, 3, 5.0, 14.0, 6000, 'NA4902', 1.0, 3, 5.0, 14.0, 6000, NULL, NULL, NULL, NULL, NULL, NULL),
    ('NW', 60, 5.0, 2.0, 'NA4902', 1.0, 3, 5.0, 10.0, 3000, 'NA4902', 1.0, 3, 5.0, 10.0, 3000, NULL, NULL, NULL, NULL, NULL, NULL),
    ('NW', 60, 10.0, 2.0, 'NA4902', 1.0, 3, 5.0, 10.0, 3000, 'NA4902', 1.0, 3, 5.0, 10.0, 3000, NULL, NULL, NULL, NULL, NULL, NULL),
    ('NW', 90, 5.0, 2.0, 'NA4902', 1.0, 3, 5.0, 14.0, 6000, 'NA4902', 1.0, 3, 5.0, 14.0, 6000, NULL, NULL, NULL, NULL, NULL, NULL),
    ('NW', 90, 10.0, 2.0, 'NA4902', 1.0, 3, 5.0, 14.0, 6000, 'NA4902', 1.0, 3, 5.0, 14.0, 6000, NULL, NULL, NULL, NULL, NULL, NULL);

-- Getriebe_Motorritzel: 004 Entities/GetriebeMotorritzel.vb
CREATE TABLE [Getriebe_Motorritzel] (
    [Ritzel_typ] TEXT(10),
    [Ritzel_bg] LONG,
    [Ritzel_ig] DOUBLE,
    [Ritzel_mw] TEXT(5),
    [Ritzel_lager] TEXT(50),
    [Lager_korrektur] DOUBLE,
    [Ritzel_winkel_vz] DOUBLE,
    [Ritzel_lkr_ab] DOUBLE,
    [Ritzel_iab] DOUBLE
);
INSERT INTO [Getriebe_Motorritzel] ([Ritzel_typ], [Ritzel_bg], [Ritzel_ig], [Ritzel_mw], [Ritzel_lager], [Lager_korrektur], [Ritzel_winkel_vz], [Ritzel_lkr_ab], [Ritzel_iab]) VALUES
    ('NP', 60, 5.0, '14', '6005', 1.0, 20.0, 12.0, 5.0),
    ('NP', 60, 10.0, '14', '6005', 1.0, 20.0, 12.0, 10.0),
    ('NP', 90, 5.0, '19', '6008', 1.0, 20.0, 16.0, 5.0),
    ('NP', 90, 25.0, '19', '6008', 1.0, 20.0, 16.0, 25.0),
    ('NW', 60, 5.0, '14', '6005', 1.0, 20.0, 12.0, 5.0),
    ('NW', 60, 10.0, '14', '6005', 1.0, 20.0, 12.0, 10.0),
    ('NW', 90, 5.0, '19', '6008', 1.0, 20.0, 16.0, 5.0),
    ('NW', 90, 10.0, '19', '6008', 1.0, 20.0, 16.0, 10.0);

-- Getriebe_Planetentraeger: 004 Entities/GetriebePlanetentraeger.vb
CREATE TABLE [Getriebe_Planetentraeger] (
    [Traeger_typ] TEXT(10),
    [Traeger_bg] LONG,
    [Traeger_ig] DOUBLE,
    [Traeger_lager] TEXT(50),
    [Lager_korrektur] DOUBLE,
    [Traeger_winkel_vz] DOUBLE,
    [Traeger_lkr_ab] DOUBLE,
    [Traeger_iab] DOUBLE
);
INSERT INTO [Getriebe_Planetentraeger] ([Traeger_typ], [Traeger_bg], [Traeger_ig], [Traeger_lager], [Lager_korrektur], [Traeger_winkel_vz], [Traeger_lkr_ab], [Traeger_iab]) VALUES
    ('NP', 60, 5.0, '32008X', 1.0, 20.0, 25.0, 5.0),
    ('NP', 60, 10.0, '32008X', 1.0, 20.0, 25.0, 10.0),
    ('NP', 90, 5.0, '32010X', 1.0, 20.0, 35.0, 5.0),
    ('NP', 90, 25.0, '32010X', 1.0, 20.0, 35.0, 25.0),
    ('NW', 60, 5.0, '32008X', 1.0, 20.0, 25.0, 5.0),
    ('NW', 60, 10.0, '32008X', 1.0, 20.0, 25.0, 10.0),
    ('NW', 90, 5.0, '32010X', 1.0, 20.0, 35.0, 5.0),
    ('NW', 90, 10.0, '32010X', 1.0, 20.0, 35.0, 10.0);

-- Getriebe_Winkel_Economy: 004 Entities/GetriebeWinkelEconomy.vb
CREATE TABLE [Getriebe_Winkel_Economy] (
    [Winkel_typ] TEXT(10),
    [Winkel_bg] LONG,
    [Winkel_iw] LONG,
    [Winkel_lager_an_a] TEXT(50),
    [Lager_an_a_korrektur] DOUBLE,
    [Winkel_lager_an_b] TEXT(50),
    [Lager_an_b_korrektur] DOUBLE,
    [Winkel_lager_ab_a] TEXT(50),
    [Lager_ab_a_korrektur] DOUBLE,
    [Winkel_lager_ab_b] TEXT(50),
    [Lager_ab_b_korrektur] DOUBLE,
    [Winkel_la_an] DOUBLE,
    [Winkel_la_ab] DOUBLE,
    [Winkel_lb_an] DOUBLE,
    [Winkel_lb_ab] DOUBLE,
    [Winkel_rw_an] DOUBLE,
    [Winkel_rw_ab] DOUBLE
);
INSERT INTO [Getriebe_Winkel_Economy] ([Winkel_typ], [Winkel_bg], [Winkel_iw], [Winkel_lager_an_a], [Lager_an_a_korrektur], [Winkel_lager_an_b], [Lager_an_b_korrektur], [Winkel_lager_ab_a], [Lager_ab_a_korrektur], [Winkel_lager_ab_b], [Lager_ab_b_korrektur], [Winkel_la_an], [Winkel_la_ab], [Winkel_lb_an], [Winkel_lb_ab], [Winkel_rw_an], [Winkel_rw_ab]) VALUES
    ('NW', 60, 1, '6005', 1.0, '6005', 1.0, '6008', 1.0, '6008', 1.0, 10.0, 12.0, 40.0, 45.0, 15.0, 18.0),
    ('NW', 90, 1, '6005', 1.0, '6005', 1.0, '6008', 1.0, '6008', 1.0, 10.0, 12.0, 40.0, 45.0, 15.0, 18.0);

-- Getriebe_Winkel_Precision: 004 Entities/GetriebeWinkelPrecision.vb
CREATE TABLE [Getriebe_Winkel_Precision] (
    [Winkel_typ] TEXT(10),
    [Winkel_bg] LONG,
    [Winkel_iw] LONG,
    [winkel_stufentyp] DOUBLE,
    [Winkel_lager_an_a] TEXT(50),
    [Lager_an_a_korrektur] DOUBLE,
    [Winkel_lager_an_b] TEXT(50),
    [Lager_an_b_korrektur] DOUBLE,
    [Winkel_lager_ab_a] TEXT(50),
    [Lager_ab_a_korrektur] DOUBLE,
    [Winkel_lager_ab_b] TEXT(50),
    [Lager_ab_b_korrektur] DOUBLE,
    [f1_Ritzel_Fa_OB] DOUBLE,
    [f2_Ritzel_Fa_IB] DOUBLE,
    [f3_Ritzel_Fr_OB] DOUBLE,
    [f4_Ritzel_Fr_IB] DOUBLE,
    [f5_Rad_Fa_OB] DOUBLE,
    [f6_Rad_Fa_IB] DOUBLE,
    [f7_Rad_Fr_OB] DOUBLE,
    [f8_Rad_Fr_IB] DOUBLE,
    [dw_Ritzel] DOUBLE,
    [dw_Rad] DOUBLE,
    [l1_Ritzel] DOUBLE,
    [l4_Rad] DOUBLE,
    [lab_Ritzel] DOUBLE,
    [lab_Rad] DOUBLE
);
INSERT INTO [Getriebe_Winkel_Precision] ([Winkel_typ], [Winkel_bg], [Winkel_iw], [winkel_stufentyp], [Winkel_lager_an_a], [Lager_an_a_korrektur], [Winkel_lager_an_b], [Lager_an_b_korrektur], [Winkel_lager_ab_a], [Lager_ab_a_korrektur], [Winkel_lager_ab_b], [Lager_ab_b_korrektur], [f1_Ritzel_Fa_OB], [f2_Ritzel_Fa_IB], [f3_Ritzel_Fr_OB], [f4_Ritzel_Fr_IB], [f5_Rad_Fa_OB], [f6_Rad_Fa_IB], [f7_Rad_Fr_OB], [f8_Rad_Fr_IB], [dw_Ritzel], [dw_Rad], [l1_Ritzel], [l4_Rad], [lab_Ritzel], [lab_Rad]) VALUES
    ('NW', 60, 1, 2.0, '32008X', 1.0, '32008X', 1.0, '32010X', 1.0, '32010X', 1.0, 0.3, 0.3, 0.5, 0.5, 0.3, 0.3, 0.5, 0.5, 30.0, 45.0, 20.0, 22.0, 35.0, 38.0),
    ('NW', 90, 1, 2.0, '32008X', 1.0, '32008X', 1.0, '32010X', 1.0, '32010X', 1.0, 0.3, 0.3, 0.5, 0.5, 0.3, 0.3, 0.5, 0.5, 42.0, 63.0, 20.0, 22.0, 35.0, 38.0);

-- Getriebe_Kenndaten: 004 Entities/GetriebeKenndaten.vb (SqlKata query on the whole table)
CREATE TABLE [Getriebe_Kenndaten] (
    [Baureihe] TEXT(10),
    [Baugroesse] LONG,
    [AnzStufen] LONG,
    [Uebersetzung] DOUBLE,
    [D30] LONG,
    [ST_MW] TEXT(5),
    [n1Max] DOUBLE,
    [n1GD] DOUBLE,
    [n1D] DOUBLE,
    [T2Lager] DOUBLE,
    [p] DOUBLE,
    [T2Wellen] DOUBLE,
    [f0Welle] DOUBLE
);
INSERT INTO [Getriebe_Kenndaten] ([Baureihe], [Baugroesse], [AnzStufen], [Uebersetzung], [D30], [ST_MW], [n1Max], [n1GD], [n1D], [T2Lager], [p], [T2Wellen], [f0Welle]) VALUES
    ('NP', 60, 1, 5.0, 14, '14', 6000.0, 6000.0, 3600, 64.0, 3.0, 96.0, 1.0),
    ('NP', 60, 1, 10.0, 14, '14', 6000.0, 6000.0, 3600, 56.0, 3.0, 84.0, 1.0),
    ('NP', 90, 1, 5.0, 19, '19', 5000.0, 5000.0, 3000, 180.0, 3.0, 270.0, 1.0),
    ('NP', 90, 2, 25.0, 19, '19', 5000.0, 5000.0, 3000, 190.0, 3.0, 285.0, 1.0),
    ('NW', 60, 2, 5.0, 14, '14', 4500.0, 4500.0, 2700, 60.0, 3.0, 90.0, 1.0),
    ('NW', 60, 2, 10.0, 14, '14', 4500.0, 4500.0, 2700, 60.0, 3.0, 90.0, 1.0),
    ('NW', 90, 2, 5.0, 19, '19', 4000.0, 4000.0, 2400, 170.0, 3.0, 255.0, 1.0),
    ('NW', 90, 2, 10.0, 19, '19', 4000.0, 4000.0, 2400, 170.0, 3.0, 255.0, 1.0);

-- Getriebe_Spannsystem: 004 Entities/GetriebeSpannsystem.vb
CREATE TABLE [Getriebe_Spannsystem] (
    [Spanntyp] TEXT(10),
    [D30] LONG,
    [T_Max] DOUBLE
);
INSERT INTO [Getriebe_Spannsystem] ([Spanntyp], [D30], [T_Max]) VALUES
    ('SK', 14, 40.0),
    ('SK', 19, 110.0);

-- Getriebe_Struktur: 004 Entities/GetriebeStruktur.vb (series, size, ratio and stages unique: loaded into a dictionary)
CREATE TABLE [Getriebe_Struktur] (
    [Baureihe] TEXT(10),
    [Baugroesse] LONG,
    [AnzStufen] LONG,
    [Uebersetzung] DOUBLE,
    [Verzahnung_1] TEXT(10),
    [Verzahnung_2] TEXT(10),
    [Verzahnung_3] TEXT(10),
    [Verzahnung_4W] TEXT(10),
    PRIMARY KEY ([Baureihe], [Baugroesse], [AnzStufen], [Uebersetzung])
);
INSERT INTO [Getriebe_Struktur] ([Baureihe], [Baugroesse], [AnzStufen], [Uebersetzung], [Verzahnung_1], [Verzahnung_2], [Verzahnung_3], [Verzahnung_4W]) VALUES
    ('NP', 60, 1, 5.0, 'P60', NULL, NULL, NULL),
    ('NP', 60, 1, 10.0, 'P60', NULL, NULL, NULL),
    ('NP', 90, 1, 5.0, 'P90', NULL, NULL, NULL),
    ('NP', 90, 2, 25.0, 'P90', 'P90', NULL, NULL),
    ('NW', 60, 2, 5.0, 'P60', 'P60', NULL, 'W60'),
    ('NW', 60, 2, 10.0, 'P60', 'P60', NULL, 'W60'),
    ('NW', 90, 2, 5.0, 'P90', 'P90', NULL, 'W90'),
    ('NW', 90, 2, 10.0, 'P90', 'P90', NULL, 'W90');

-- Getriebe_Verzahnung: 004 Entities/GetriebeVerzahnung.vb
CREATE TABLE [Getriebe_Verzahnung] (
    [Verzahnung] TEXT(10),
    [Typ] TEXT(10),
    [Baugroesse] LONG,
    [StufenUebersetzung] DOUBLE,
    [Planetenradzahl] DOUBLE,
    [Einbau] TEXT(10),
    [T_Max] DOUBLE,
    [Grenzflanke] TEXT(10),
    [Oberflaeche] TEXT(10)
);
INSERT INTO [Getriebe_Verzahnung] ([Verzahnung], [Typ], [Baugroesse], [StufenUebersetzung], [Planetenradzahl], [Einbau], [T_Max], [Grenzflanke], [Oberflaeche]) VALUES
    ('P60', 'Planet', 60, 5.0, 3.0, 'Stufe', 60.0, 'Flanke1', 'geschliffen'),
    ('P90', 'Planet', 90, 5.0, 3.0, 'Stufe', 160.0, 'Flanke1', 'geschliffen'),
    ('W60', 'Winkel', 60, 1.0, 0.0, 'Winkel', 70.0, 'Flanke2', 'gelaeppt'),
    ('W90', 'Winkel', 90, 1.0, 0.0, 'Winkel', 180.0, 'Flanke2', 'gelaeppt');

-- Getriebe_Woehler: 004 Entities/GetriebeWoehler.vb
CREATE TABLE [Getriebe_Woehler] (
    [Oberflaeche] TEXT(10),
    [LWK0] DOUBLE,
    [LWK1] DOUBLE,
    [LWK2] DOUBLE,
    [k1] DOUBLE,
    [k2] DOUBLE,
    [f0] DOUBLE,
    [f1] DOUBLE,
    [f2] DOUBLE
);
INSERT INTO [Getriebe_Woehler] ([Oberflaeche], [LWK0], [LWK1], [LWK2], [k1], [k2], [f0], [f1], [f2]) VALUES
    ('geschliffen', 1000.0, 1000000.0, 100000000.0, 6.6, 10.0, 1.6, 1.0, 0.85),
    ('gelaeppt', 1000.0, 1000000.0, 100000000.0, 6.6, 10.0, 1.5, 1.0, 0.85);

-- MotorwellenDurchmesser: 004 Entities/MotorwellenDurchmesser.vb; GetriebeRepository.InitGetriebeOptionMotorwellenRegel (dw, OP_Spa)
CREATE TABLE [MotorwellenDurchmesser] (
    [Dw] DOUBLE,
    [D30] LONG,
    [OP_Spa] TEXT(1),
    [m] DOUBLE,
    [J] DOUBLE
);
INSERT INTO [MotorwellenDurchmesser] ([Dw], [D30], [OP_Spa], [m], [J]) VALUES
    (9.0, 14, '1', 0.05, 0.02),
    (11.0, 14, '1', 0.05, 0.02),
    (14.0, 14, '1', 0.04, 0.015),
    (14.0, 19, '2', 0.09, 0.06),
    (19.0, 19, '1', 0.08, 0.05);

-- Motoren: 004 Entities/Motor.vb (Dapper); the columns of Motoren_Benutzer as 002 DBUpdate 1.02-1.05 leave them (MotorRepository writes by these names)
CREATE TABLE [Motoren] (
    [MotorenId] LONG,
    [MotorenNr] LONG,
    [Motortyp] SHORT,
    [Erfassungsdatum] datetime,
    [Änderungsdatum] datetime,
    [Bearbeiter] VARCHAR(100),
    [Hersteller] VARCHAR(100),
    [Baureihe] VARCHAR(100),
    [Grundtyp] VARCHAR(100),
    [Spezialtyp] VARCHAR(100),
    [Bezeichnung] VARCHAR(100),
    [Motorvariante] VARCHAR(50),
    [Servoreglerkombination] bit,
    [Bremse] bit,
    [Kühlung] bit,
    [Feedback] VARCHAR(50),
    [Max_Drehmoment] DOUBLE,
    [Stillstandsdrehmoment] DOUBLE,
    [Nenndrehmoment] DOUBLE,
    [Max_Drehzahl] DOUBLE,
    [Nenndrehzahl] DOUBLE,
    [Massenträgheitsmoment] DOUBLE,
    [Haltemoment] DOUBLE,
    [Leistung] DOUBLE,
    [Zeitkonstante] DOUBLE,
    [Wicklungstyp] VARCHAR(50),
    [Polpaarzahl] DOUBLE,
    [Statorwiderstand] DOUBLE,
    [Rotorwiderstand] DOUBLE,
    [Max_Strom] DOUBLE,
    [Stillstandsstrom] DOUBLE,
    [Nennstrom] DOUBLE,
    [Nennspannung] DOUBLE,
    [Leistungsfaktor] DOUBLE,
    [Wirkungsgrad] DOUBLE,
    [Wirkungsgrad_100] DOUBLE,
    [Wirkungsgrad_75] DOUBLE,
    [Max_Wicklungstemperaturdifferenz] DOUBLE,
    [Netzfrequenz] DOUBLE,
    [Masse] DOUBLE,
    [Max_0n] DOUBLE,
    [Max_0T] DOUBLE,
    [Max_1n] DOUBLE,
    [Max_1T] DOUBLE,
    [Max_2n] DOUBLE,
    [Max_2T] DOUBLE,
    [Max_3n] DOUBLE,
    [Max_3T] DOUBLE,
    [Max_4n] DOUBLE,
    [Max_4T] DOUBLE,
    [Max_5n] DOUBLE,
    [Max_5T] DOUBLE,
    [Max_6n] DOUBLE,
    [Max_6T] DOUBLE,
    [Max_7n] DOUBLE,
    [Max_7T] DOUBLE,
    [Max_8n] DOUBLE,
    [Max_8T] DOUBLE,
    [Max_9n] DOUBLE,
    [Max_9T] DOUBLE,
    [Cont_0n] DOUBLE,
    [Cont_0T] DOUBLE,
    [Cont_1n] DOUBLE,
    [Cont_1T] DOUBLE,
    [Cont_2n] DOUBLE,
    [Cont_2T] DOUBLE,
    [Cont_3n] DOUBLE,
    [Cont_3T] DOUBLE,
    [Cont_4n] DOUBLE,
    [Cont_4T] DOUBLE,
    [Cont_5n] DOUBLE,
    [Cont_5T] DOUBLE,
    [Cont_6n] DOUBLE,
    [Cont_6T] DOUBLE,
    [Cont_7n] DOUBLE,
    [Cont_7T] DOUBLE,
    [Cont_8n] DOUBLE,
    [Cont_8T] DOUBLE,
    [Cont_9n] DOUBLE,
    [Cont_9T] DOUBLE,
    [Umgebungstemperatur_0] DOUBLE,
    [TemperaturLastfaktor_0] DOUBLE,
    [Umgebungstemperatur_1] DOUBLE,
    [TemperaturLastfaktor_1] DOUBLE,
    [Umgebungstemperatur_2] DOUBLE,
    [TemperaturLastfaktor_2] DOUBLE,
    [Umgebungstemperatur_3] DOUBLE,
    [TemperaturLastfaktor_3] DOUBLE,
    [Umgebungstemperatur_4] DOUBLE,
    [TemperaturLastfaktor_4] DOUBLE,
    [Aufstellhöhe_0] DOUBLE,
    [AufstellhöheLastfaktor_0] DOUBLE,
    [Aufstellhöhe_1] DOUBLE,
    [AufstellhöheLastfaktor_1] DOUBLE,
    [Aufstellhöhe_2] DOUBLE,
    [AufstellhöheLastfaktor_2] DOUBLE,
    [As_1] DOUBLE,
    [As_2] DOUBLE,
    [As_3] DOUBLE,
    [As_4] DOUBLE,
    [As_5] DOUBLE,
    [As_6] DOUBLE,
    [As_7] DOUBLE,
    [As_8] DOUBLE,
    [As_9] DOUBLE,
    [As_10] DOUBLE,
    [Max_Startfrequenz] DOUBLE,
    [Max_Startmoment] DOUBLE,
    [Frequenz_Ms] DOUBLE,
    [DMotorwelle] DOUBLE,
    [Toleranzeingabe_Motorwelle] VARCHAR(50),
    [MaxToleranzDMotorwelle] DOUBLE,
    [MinToleranzDMotorwelle] DOUBLE,
    [MaxDMotorwelle] DOUBLE,
    [MinDMotorwelle] DOUBLE,
    [Motorwellenlänge] DOUBLE,
    [NutzbareMotorwellenlänge] DOUBLE,
    [DZentrierbund] DOUBLE,
    [Toleranzeingabe_Zentrierbund] VARCHAR(50),
    [MaxToleranzDZentrierbund] DOUBLE,
    [MinToleranzDZentrierbund] DOUBLE,
    [MaxDZentrierbund] DOUBLE,
    [MinDZentrierbund] DOUBLE,
    [Zentrierbundlänge] DOUBLE,
    [Zentrierbundansatz] DOUBLE,
    [DLochkreis] DOUBLE,
    [MaxDLochkreis] DOUBLE,
    [MinDLochkreis] DOUBLE,
    [Flanschtyp] VARCHAR(50),
    [DurchgangsbohrungB5] DOUBLE,
    [GewindeMotormontageB5] VARCHAR(50),
    [GewindeMotormontageB14] VARCHAR(50),
    [Motorgehäuselänge] DOUBLE,
    [DurchmesserVierkantmaß] DOUBLE,
    [Motorform] VARCHAR(50),
    [MotorFlanschdicke] DOUBLE,
    [Einsatzgebiet] VARCHAR(100),
    [Abgekündigt] bit,
    [Datum_Nicht_Verfügbar] date,
    [Verfügbar] bit,
    [Datenqualität_PDM] bit,
    [Datenqualität_NORROVIO] bit,
    [Kommentar] VARCHAR(100),
    [Aufstellhöhe_3] DOUBLE,
    [Aufstellhöhe_4] DOUBLE,
    [AufstellhöheLastfaktor_3] DOUBLE,
    [AufstellhöheLastfaktor_4] DOUBLE,
    [Motorauslegung] SHORT,
    [Max_0f] DOUBLE,
    [Max_1f] DOUBLE,
    [Max_2f] DOUBLE,
    [Max_3f] DOUBLE,
    [Max_4f] DOUBLE,
    [Max_5f] DOUBLE,
    [Max_6f] DOUBLE,
    [Max_7f] DOUBLE,
    [Max_8f] DOUBLE,
    [Max_9f] DOUBLE,
    [Datenqualität_Kennlinie_NORROVIO] bit,
    [Datenqualität_Kennlinie_PDM] bit,
    [Drehmomentkonstante] DOUBLE,
    [Spannung] Double,
    [Spannungstyp] Text(3)
);
INSERT INTO [Motoren] ([MotorenId], [MotorenNr], [Motortyp], [Erfassungsdatum], [Änderungsdatum], [Bearbeiter], [Hersteller], [Baureihe], [Grundtyp], [Spezialtyp], [Bezeichnung], [Motorvariante], [Servoreglerkombination], [Bremse], [Kühlung], [Feedback], [Max_Drehmoment], [Stillstandsdrehmoment], [Nenndrehmoment], [Max_Drehzahl], [Nenndrehzahl], [Massenträgheitsmoment], [Haltemoment], [Leistung], [Zeitkonstante], [Wicklungstyp], [Polpaarzahl], [Statorwiderstand], [Rotorwiderstand], [Max_Strom], [Stillstandsstrom], [Nennstrom], [Nennspannung], [Leistungsfaktor], [Wirkungsgrad], [Wirkungsgrad_100], [Wirkungsgrad_75], [Max_Wicklungstemperaturdifferenz], [Netzfrequenz], [Masse], [Max_0n], [Max_0T], [Max_1n], [Max_1T], [Max_2n], [Max_2T], [Max_3n], [Max_3T], [Max_4n], [Max_4T], [Max_5n], [Max_5T], [Max_6n], [Max_6T], [Max_7n], [Max_7T], [Max_8n], [Max_8T], [Max_9n], [Max_9T], [Cont_0n], [Cont_0T], [Cont_1n], [Cont_1T], [Cont_2n], [Cont_2T], [Cont_3n], [Cont_3T], [Cont_4n], [Cont_4T], [Cont_5n], [Cont_5T], [Cont_6n], [Cont_6T], [Cont_7n], [Cont_7T], [Cont_8n], [Cont_8T], [Cont_9n], [Cont_9T], [Umgebungstemperatur_0], [TemperaturLastfaktor_0], [Umgebungstemperatur_1], [TemperaturLastfaktor_1], [Umgebungstemperatur_2], [TemperaturLastfaktor_2], [Umgebungstemperatur_3], [TemperaturLastfaktor_3], [Umgebungstemperatur_4], [TemperaturLastfaktor_4], [Aufstellhöhe_0], [AufstellhöheLastfaktor_0], [Aufstellhöhe_1], [AufstellhöheLastfaktor_1], [Aufstellhöhe_2], [AufstellhöheLastfaktor_2], [As_1], [As_2], [As_3], [As_4], [As_5], [As_6], [As_7], [As_8], [As_9], [As_10], [Max_Startfrequenz], [Max_Startmoment], [Frequenz_Ms], [DMotorwelle], [Toleranzeingabe_Motorwelle], [MaxToleranzDMotorwelle], [MinToleranzDMotorwelle], [MaxDMotorwelle], [MinDMotorwelle], [Motorwellenlänge], [NutzbareMotorwellenlänge], [DZentrierbund], [Toleranzeingabe_Zentrierbund], [MaxToleranzDZentrierbund], [MinToleranzDZentrierbund], [MaxDZentrierbund], [MinDZentrierbund], [Zentrierbundlänge], [Zentrierbundansatz], [DLochkreis], [MaxDLochkreis], [MinDLochkreis], [Flanschtyp], [DurchgangsbohrungB5], [GewindeMotormontageB5], [GewindeMotormontageB14], [Motorgehäuselänge], [DurchmesserVierkantmaß], [Motorform], [MotorFlanschdicke], [Einsatzgebiet], [Abgekündigt], [Datum_Nicht_Verfügbar], [Verfügbar], [Datenqualität_PDM], [Datenqualität_NORROVIO], [Kommentar], [Aufstellhöhe_3], [Aufstellhöhe_4], [AufstellhöheLastfaktor_3], [AufstellhöheLastfaktor_4], [Motorauslegung], [Max_0f], [Max_1f], [Max_2f], [Max_3f], [Max_4f], [Max_5f], [Max_6f], [Max_7f], [Max_8f], [Max_9f], [Datenqualität_Kennlinie_NORROVIO], [Datenqualität_Kennlinie_PDM], [Drehmomentkonstante], [Spannung], [Spannungstyp]) VALUES
    (1001, 1001, 1, '2020-01-15', '2020-01-15', 'NORROVIO', 'Muster Antriebe', 'MA', 'MA60', 'A1', 'MA60 A1', 'Standard', 0, 0, 0, 'Resolver', 3.8, 1.3, 1.2, 6000.0, 3000.0, 0.28, 0.0, 0.38, 0.028, 'S', 4.0, 2.1, 0.0, 4.5, 1.0, 1.0, 400.0, 0.9, 90.0, 90.0, 89.0, 100.0, 50.0, 1.3, 0.0, 3.8, 666.7, 3.8, 1333.3, 3.8, 2000.0, 3.8, 2666.7, 3.8, 3333.3, 3.8, 4000.0, 3.23, 4666.7, 2.66, 5333.3, 2.09, 6000.0, 1.52, 0.0, 1.3, 666.7, 1.29, 1333.3, 1.28, 2000.0, 1.27, 2666.7, 1.26, 3333.3, 1.24, 4000.0, 1.23, 4666.7, 1.22, 5333.3, 1.21, 6000.0, 1.2, 40.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1000.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 0.0, 3.8, 0.0, 14.0, 'k6', 0.012, 0.001, 14.012, 14.001, 30.0, 28.0, 50.0, 'j6', 0.011, -0.005, 50.011, 49.995, 3.0, 0.0, 63.0, 63.2, 62.8, 'B5', 5.5, 'M5', 'M5', 133.0, 60.0, 'IM B5', 8.0, 'Servo', 0, NULL, 1, 1, 1, NULL, NULL, NULL, NULL, NULL, 1, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 1, 1, 1.3, 400.0, 'AC'),
    (1002, 1002, 1, '2020-01-15', '2020-01-15', 'NORROVIO', 'Muster Antriebe', 'MA', 'MA60', 'A2', 'MA60 A2', 'Standard', 0, 0, 0, 'Resolver', 7.2, 2.4, 2.2, 6000.0, 3000.0, 0.45, 0.0, 0.69, 0.045, 'S', 4.0, 2.1, 0.0, 7.5, 1.85, 1.8, 400.0, 0.9, 90.0, 90.0, 89.0, 100.0, 50.0, 1.8, 0.0, 7.2, 666.7, 7.2, 1333.3, 7.2, 2000.0, 7.2, 2666.7, 7.2, 3333.3, 7.2, 4000.0, 6.12, 4666.7, 5.04, 5333.3, 3.96, 6000.0, 2.88, 0.0, 2.4, 666.7, 2.38, 1333.3, 2.36, 2000.0, 2.33, 2666.7, 2.31, 3333.3, 2.29, 4000.0, 2.27, 4666.7, 2.24, 5333.3, 2.22, 6000.0, 2.2, 40.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1000.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 0.0, 7.2, 0.0, 14.0, 'k6', 0.012, 0.001, 14.012, 14.001, 30.0, 28.0, 50.0, 'j6', 0.011, -0.005, 50.011, 49.995, 3.0, 0.0, 63.0, 63.2, 62.8, 'B5', 5.5, 'M5', 'M5', 138.0, 60.0, 'IM B5', 8.0, 'Servo', 0, NULL, 1, 1, 1, NULL, NULL, NULL, NULL, NULL, 1, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 1, 1, 1.3, 400.0, 'AC'),
    (1003, 1003, 1, '2020-01-15', '2020-01-15', 'NORROVIO', 'Muster Antriebe', 'MA', 'MA90', 'B1', 'MA90 B1', 'Standard', 0, 0, 0, 'Resolver', 14.0, 4.8, 4.3, 4500.0, 3000.0, 2.1, 0.0, 1.35, 0.21, 'S', 4.0, 2.1, 0.0, 12.0, 3.2, 3.2, 400.0, 0.9, 90.0, 90.0, 89.0, 100.0, 50.0, 4.2, 0.0, 14.0, 500.0, 14.0, 1000.0, 14.0, 1500.0, 14.0, 2000.0, 14.0, 2500.0, 14.0, 3000.0, 11.9, 3500.0, 9.8, 4000.0, 7.7, 4500.0, 5.6, 0.0, 4.8, 500.0, 4.74, 1000.0, 4.69, 1500.0, 4.63, 2000.0, 4.58, 2500.0, 4.52, 3000.0, 4.47, 3500.0, 4.41, 4000.0, 4.36, 4500.0, 4.3, 40.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1000.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 0.0, 14.0, 0.0, 19.0, 'k6', 0.012, 0.001, 19.012, 19.001, 40.0, 38.0, 80.0, 'j6', 0.011, -0.005, 80.011, 79.995, 3.0, 0.0, 100.0, 100.2, 99.8, 'B5', 5.5, 'M5', 'M5', 162.0, 90.0, 'IM B5', 8.0, 'Servo', 0, NULL, 1, 1, 1, NULL, NULL, NULL, NULL, NULL, 1, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 1, 1, 1.5, 400.0, 'AC'),
    (1004, 1004, 1, '2020-01-15', '2020-01-15', 'NORROVIO', 'Beispielwerk', 'BW', 'BW90', 'K3', 'BW90 K3', 'Standard', 0, 0, 0, 'Resolver', 18.0, 6.0, 5.5, 4000.0, 3000.0, 3.3, 0.0, 1.73, 0.33, 'S', 4.0, 2.1, 0.0, 15.0, 4.0, 4.1, 400.0, 0.9, 90.0, 90.0, 89.0, 100.0, 50.0, 5.5, 0.0, 18.0, 444.4, 18.0, 888.9, 18.0, 1333.3, 18.0, 1777.8, 18.0, 2222.2, 18.0, 2666.7, 15.3, 3111.1, 12.6, 3555.6, 9.9, 4000.0, 7.2, 0.0, 6.0, 444.4, 5.94, 888.9, 5.89, 1333.3, 5.83, 1777.8, 5.78, 2222.2, 5.72, 2666.7, 5.67, 3111.1, 5.61, 3555.6, 5.56, 4000.0, 5.5, 40.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1000.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 0.0, 18.0, 0.0, 19.0, 'k6', 0.012, 0.001, 19.012, 19.001, 40.0, 38.0, 80.0, 'j6', 0.011, -0.005, 80.011, 79.995, 3.0, 0.0, 100.0, 100.2, 99.8, 'B14', 5.5, 'M5', 'M5', 175.0, 90.0, 'IM B5', 8.0, 'Servo', 0, NULL, 1, 1, 1, NULL, NULL, NULL, NULL, NULL, 1, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 1, 1, 1.5, 400.0, 'AC'),
    (1005, 1005, 1, '2020-01-15', '2020-01-15', 'NORROVIO', 'Beispielwerk', 'BW', 'BW60', 'K1', 'BW60 K1', 'Standard', 0, 0, 0, 'Resolver', 4.5, 1.6, 1.5, 5000.0, 3000.0, 0.32, 0.0, 0.47, 0.032, 'S', 4.0, 2.1, 0.0, 7.0, 2.13, 2.2, 230.0, 0.9, 90.0, 90.0, 89.0, 100.0, 50.0, 1.4, 0.0, 4.5, 555.6, 4.5, 1111.1, 4.5, 1666.7, 4.5, 2222.2, 4.5, 2777.8, 4.5, 3333.3, 3.82, 3888.9, 3.15, 4444.4, 2.48, 5000.0, 1.8, 0.0, 1.6, 555.6, 1.59, 1111.1, 1.58, 1666.7, 1.57, 2222.2, 1.56, 2777.8, 1.54, 3333.3, 1.53, 3888.9, 1.52, 4444.4, 1.51, 5000.0, 1.5, 40.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1000.0, 1.0, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 0.0, 4.5, 0.0, 11.0, 'k6', 0.012, 0.001, 11.012, 11.001, 23.0, 21.0, 40.0, 'j6', 0.011, -0.005, 40.011, 39.995, 3.0, 0.0, 63.0, 63.2, 62.8, 'B14', 5.5, 'M5', 'M5', 134.0, 60.0, 'IM B5', 8.0, 'Servo', 0, NULL, 1, 1, 1, NULL, NULL, NULL, NULL, NULL, 1, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 1, 1, 0.75, 230.0, 'AC');

-- Motoranpassung_Spannsystem: 004 Entities/Motoranpassung_Spannsystem.vb (SqlKata query on the whole table)
CREATE TABLE [Motoranpassung_Spannsystem] (
    [Baureihe] TEXT(10),
    [Baugroesse] LONG,
    [AnzStufen] LONG,
    [OP_Spa] TEXT(1),
    [D30] DOUBLE,
    [Axialluft] DOUBLE,
    [Bohrungstiefe] DOUBLE,
    [Mindesteintauchtiefe] DOUBLE
);
INSERT INTO [Motoranpassung_Spannsystem] ([Baureihe], [Baugroesse], [AnzStufen], [OP_Spa], [D30], [Axialluft], [Bohrungstiefe], [Mindesteintauchtiefe]) VALUES
    ('NP', 60, 1, '1', 14.0, 0.5, 32.0, 18.0),
    ('NP', 60, 1, '1', 14.0, 0.5, 32.0, 18.0),
    ('NP', 90, 1, '1', 19.0, 0.5, 42.0, 25.0),
    ('NP', 90, 2, '1', 19.0, 0.5, 42.0, 25.0),
    ('NW', 60, 2, '1', 14.0, 0.5, 32.0, 18.0),
    ('NW', 60, 2, '1', 14.0, 0.5, 32.0, 18.0),
    ('NW', 90, 2, '1', 19.0, 0.5, 42.0, 25.0),
    ('NW', 90, 2, '1', 19.0, 0.5, 42.0, 25.0);

-- Motoranpassung_Flanschreihen: 004 Regelstrecke/Adapterplatten/AdapterplattenManager.vb (row filter on Baureihe, Baugroesse, AnzStufen, MWD, ST_MW; reads Flansch_Baureihe, Flansch_Baugroesse)
CREATE TABLE [Motoranpassung_Flanschreihen] (
    [Baureihe] TEXT(10),
    [Baugroesse] LONG,
    [AnzStufen] LONG,
    [MWD] TEXT(10),
    [ST_MW] TEXT(10),
    [Flansch_Baureihe] TEXT(10),
    [Flansch_Baugroesse] TEXT(10)
);
INSERT INTO [Motoranpassung_Flanschreihen] ([Baureihe], [Baugroesse], [AnzStufen], [MWD], [ST_MW], [Flansch_Baureihe], [Flansch_Baugroesse]) VALUES
    ('NP', 60, 1, '14', 'D14', 'AF', '60'),
    ('NP', 60, 2, '14', 'D14', 'AF', '60'),
    ('NP', 90, 1, '19', 'D19', 'AF', '90'),
    ('NP', 90, 2, '19', 'D19', 'AF', '90'),
    ('NW', 60, 1, '14', 'D14', 'AF', '60'),
    ('NW', 60, 2, '14', 'D14', 'AF', '60'),
    ('NW', 90, 1, '19', 'D19', 'AF', '90'),
    ('NW', 90, 2, '19', 'D19', 'AF', '90');

-- Motoranpassung_Flansche: 004 Entities/MotoranpassungFlansch.GetMotoranpassungFlansch (DataRow columns)
CREATE TABLE [Motoranpassung_Flansche] (
    [Identnummer] LONG,
    [Flanschreihe] TEXT(10),
    [D30] DOUBLE,
    [OP_An_Text] TEXT(50),
    [Zentrierdurchmesser_Motorflansch] DOUBLE,
    [Lochkreisdurchmesser_Motorflansch] DOUBLE,
    [Ausfuehrung_Motorflansch] TEXT(10),
    [Gewindedurchmesser] TEXT(10),
    [Gewindetiefe] DOUBLE,
    [Zentrierlaenge_Motorflansch] DOUBLE,
    [WL_Motorflansch] DOUBLE,
    [Gesamtbreite] DOUBLE,
    [Quadratmaß] DOUBLE,
    [Eckendurchmesser] DOUBLE,
    [Gewicht] DOUBLE,
    [Vorzugskantenmass] BIT,
    PRIMARY KEY ([Identnummer])
);
INSERT INTO [Motoranpassung_Flansche] ([Identnummer], [Flanschreihe], [D30], [OP_An_Text], [Zentrierdurchmesser_Motorflansch], [Lochkreisdurchmesser_Motorflansch], [Ausfuehrung_Motorflansch], [Gewindedurchmesser], [Gewindetiefe], [Zentrierlaenge_Motorflansch], [WL_Motorflansch], [Gesamtbreite], [Quadratmaß], [Eckendurchmesser], [Gewicht], [Vorzugskantenmass]) VALUES
    (200101, 'AF60', 14.0, 'D14', 50.0, 63.0, 'B5', 'M5', 10.0, 3.5, 30.0, 25.0, 60.0, 75.0, 0.3, 1),
    (200102, 'AF60', 14.0, 'D14', 40.0, 63.0, 'B14', 'M5', 10.0, 3.5, 23.0, 22.0, 60.0, 75.0, 0.25, 0),
    (200201, 'AF90', 19.0, 'D19', 80.0, 100.0, 'B5', 'M6', 12.0, 4.0, 40.0, 30.0, 90.0, 115.0, 0.6, 1);

-- Motoranpassung_Quadratmaßgrenzen: 004 Entities/MotoranpassungQuadratma_grenze.vb
CREATE TABLE [Motoranpassung_Quadratmaßgrenzen] (
    [Serie] TEXT(10),
    [Baugroesse] LONG,
    [Stufen] LONG,
    [Quadratmaß] LONG
);
INSERT INTO [Motoranpassung_Quadratmaßgrenzen] ([Serie], [Baugroesse], [Stufen], [Quadratmaß]) VALUES
    ('NP', 60, 1, 90),
    ('NP', 60, 2, 90),
    ('NP', 90, 1, 120),
    ('NP', 90, 2, 120),
    ('NW', 60, 1, 90),
    ('NW', 60, 2, 90),
    ('NW', 90, 1, 120),
    ('NW', 90, 2, 120);

-- Ritzel: 004 Entities/Ritzel.vb, Repositories/RitzelRepository.vb; Ritzel_Typ as 002 DokumentationRegelstrecke.4.vb prints it (PK1, PM1, PM2)
CREATE TABLE [Ritzel] (
    [Ritzel_Typ] TEXT(10),
    [mn] TEXT(10),
    [Schnittstelle_Getriebe] TEXT(20),
    [Schnittstelle_Ritzel] TEXT(20),
    [Schnittstelle_Norm] TEXT(20),
    [Modul] DOUBLE,
    [Zaehnezahl] LONG,
    [Schraegungswinkel] DOUBLE,
    [Profilverschiebung] DOUBLE,
    [Waelzkreisdurchmesser] DOUBLE,
    [Lastangriffspunkt_A] DOUBLE,
    [Gesamtbreite] DOUBLE,
    [Verzahnungsbreite] DOUBLE,
    [J_Ritzel] DOUBLE,
    [Tmax_Ritzel] DOUBLE,
    [Tmax_Schnittstelle] DOUBLE,
    [AnbaubarAn] TEXT(50)
);
INSERT INTO [Ritzel] ([Ritzel_Typ], [mn], [Schnittstelle_Getriebe], [Schnittstelle_Ritzel], [Schnittstelle_Norm], [Modul], [Zaehnezahl], [Schraegungswinkel], [Profilverschiebung], [Waelzkreisdurchmesser], [Lastangriffspunkt_A], [Gesamtbreite], [Verzahnungsbreite], [J_Ritzel], [Tmax_Ritzel], [Tmax_Schnittstelle], [AnbaubarAn]) VALUES
    ('PK1', '2', 'NP060-A', 'R16', 'DIN 5480', 2.0, 20, 19.5283, 0.0, 42.441, 25.0, 30.0, 24.0, 4e-05, 60.0, 70.0, 'NP060'),
    ('PM1', '3', 'NP090-A', 'R22', 'DIN 5480', 3.0, 20, 19.5283, 0.0, 63.662, 32.0, 40.0, 31.0, 0.00019, 180.0, 200.0, 'NP090');

-- Ritzel_Schnittstellen: 004 Entities/RitzelzahnstangeSchnittstelle.vb, RitzelRepository (ORDER BY Sortierung)
CREATE TABLE [Ritzel_Schnittstellen] (
    [Serie] TEXT(10),
    [Baugroesse] LONG,
    [Schnittstelle_Getriebe] TEXT(20),
    [TabellenAnzeige] BIT,
    [Sortierung] LONG
);
INSERT INTO [Ritzel_Schnittstellen] ([Serie], [Baugroesse], [Schnittstelle_Getriebe], [TabellenAnzeige], [Sortierung]) VALUES
    ('NP', 60, 'NP060-A', 1, 1),
    ('NP', 90, 'NP090-A', 1, 2);

-- Ritzel_Abtriebswellen: 004 RitzelRepository (which output shaft, as OP_AbW of Getriebe, takes which pinion type)
CREATE TABLE [Ritzel_Abtriebswellen] (
    [Abtriebswelle] TEXT(1),
    [Ritzel_Typ] TEXT(10)
);
INSERT INTO [Ritzel_Abtriebswellen] ([Abtriebswelle], [Ritzel_Typ]) VALUES
    ('K', 'PK1'),
    ('M', 'PM1'),
    ('M', 'PM2');

-- Rad: 004 Entities/Rad.vb, Repositories/RadRepository.vb (ORDER BY Durchmesser)
CREATE TABLE [Rad] (
    [Benennung] TEXT(50),
    [Schnittstelle_Getriebe] TEXT(20),
    [Durchmesser] DOUBLE,
    [Lastangriff] DOUBLE,
    [Massentraegheit] DOUBLE,
    [Masse] DOUBLE,
    [Reibkoeffizient] DOUBLE,
    [Rollwiderstand] DOUBLE
);
INSERT INTO [Rad] ([Benennung], [Schnittstelle_Getriebe], [Durchmesser], [Lastangriff], [Massentraegheit], [Masse], [Reibkoeffizient], [Rollwiderstand]) VALUES
    ('Laufrad 125', 'NP060-A', 125.0, 30.0, 0.0012, 2.1, 0.1, 0.5),
    ('Laufrad 200', 'NP090-A', 200.0, 40.0, 0.0085, 5.3, 0.1, 0.6);

-- Rad_Schnittstellen: 004 Entities/RadSchnittstelle.vb, RadRepository
CREATE TABLE [Rad_Schnittstellen] (
    [Serie] TEXT(10),
    [Baugroesse] LONG,
    [Schnittstelle_Getriebe] TEXT(20)
);
INSERT INTO [Rad_Schnittstellen] ([Serie], [Baugroesse], [Schnittstelle_Getriebe]) VALUES
    ('NP', 60, 'NP060-A'),
    ('NP', 90, 'NP090-A');

-- PhysikalischeGroessen: 004 Entities/PhysikalischeGroesse.vb; the IDs the code names itself: 16 rotational speed (004 Messuhr GetEinheit(16, 5) = 1/min, 005 CsvImportManager 16/1, 16/9), 10 mass inertia (005 CsvImportManager 10/1 = kgm², 10/2)
CREATE TABLE [PhysikalischeGroessen] (
    [PhysikalischeGroessenID] SHORT,
    [PhysikalischerTyp] TEXT(50),
    [Bezeichnung] TEXT(50),
    [LanguageCode] TEXT(50),
    [Relevant] BIT,
    PRIMARY KEY ([PhysikalischeGroessenID])
);
INSERT INTO [PhysikalischeGroessen] ([PhysikalischeGroessenID], [PhysikalischerTyp], [Bezeichnung], [LanguageCode], [Relevant]) VALUES
    (1, 'Laenge', 'Länge', 'PG_Laenge', 1),
    (2, 'Geschwindigkeit', 'Geschwindigkeit', 'PG_Geschwindigkeit', 1),
    (3, 'Beschleunigung', 'Beschleunigung', 'PG_Beschleunigung', 1),
    (4, 'Ruck', 'Ruck', 'PG_Ruck', 1),
    (5, 'Zeit', 'Zeit', 'PG_Zeit', 1),
    (6, 'Wirkungsgrad', 'Wirkungsgrad', 'PG_Wirkungsgrad', 1),
    (7, 'Leistung', 'Leistung', 'PG_Leistung', 1),
    (8, 'Masse', 'Masse', 'PG_Masse', 1),
    (9, 'Kraft', 'Kraft', 'PG_Kraft', 1),
    (10, 'Traegheit', 'Massenträgheit', 'PG_Traegheit', 1),
    (11, 'Verdrehspiel', 'Verdrehspiel', 'PG_Verdrehspiel', 1),
    (12, 'Temperatur', 'Temperatur', 'PG_Temperatur', 1),
    (13, 'Drehmoment', 'Drehmoment', 'PG_Drehmoment', 1),
    (14, 'Dichte', 'Dichte', 'PG_Dichte', 1),
    (15, 'LineareSteifigkeit', 'Lineare Steifigkeit', 'PG_LineareSteifigkeit', 1),
    (16, 'Winkelgeschwindigkeit', 'Drehzahl', 'PG_Winkelgeschwindigkeit', 1),
    (17, 'Drehsteifigkeit', 'Verdrehsteifigkeit', 'PG_Drehsteifigkeit', 1),
    (18, 'ElektrischeSpannung', 'Spannung', 'PG_ElektrischeSpannung', 1),
    (19, 'Winkelbeschleunigung', 'Winkelbeschleunigung', 'PG_Winkelbeschleunigung', 1),
    (20, 'Winkelruck', 'Winkelruck', 'PG_Winkelruck', 1),
    (21, 'Anzahl', 'Anzahl', 'PG_Anzahl', 1),
    (22, 'Energie', 'Energie', 'PG_Energie', 1),
    (23, 'Strom', 'Strom', 'PG_Strom', 1),
    (24, 'SteigungProUmdrehung', 'Steigung', 'PG_SteigungProUmdrehung', 1),
    (25, 'Drehmomentkonstante', 'Drehmomentkonstante', 'PG_Drehmomentkonstante', 1),
    (26, 'Winkel', 'Winkel', 'PG_Winkel', 1);

-- Einheiten: 004 Entities/Einheit.vb; a value in a unit is Wert * a1 + a0 in the SI unit (Einheitensystem.Umrechnen); one SI and one KalkEinheit per quantity, unit symbols unique (GetEinheit(String))
CREATE TABLE [Einheiten] (
    [PhysikalischeGroessenID] SHORT,
    [EinheitenID] SHORT,
    [Einheit] TEXT(20),
    [SI] BIT,
    [KalkEinheit] BIT,
    [a0] DOUBLE,
    [a1] DOUBLE,
    PRIMARY KEY ([PhysikalischeGroessenID], [EinheitenID])
);
INSERT INTO [Einheiten] ([PhysikalischeGroessenID], [EinheitenID], [Einheit], [SI], [KalkEinheit], [a0], [a1]) VALUES
    (1, 1, 'm', 1, 0, 0.0, 1.0),
    (1, 2, 'cm', 0, 0, 0.0, 0.01),
    (1, 3, 'mm', 0, 1, 0.0, 0.001),
    (1, 6, 'in', 0, 0, 0.0, 0.0254),
    (1, 7, 'ft', 0, 0, 0.0, 0.3048),
    (2, 1, 'm/s', 1, 1, 0.0, 1.0),
    (2, 2, 'm/min', 0, 0, 0.0, 0.0166666667),
    (2, 3, 'mm/s', 0, 0, 0.0, 0.001),
    (2, 4, 'km/h', 0, 0, 0.0, 0.2777777778),
    (2, 5, 'in/s', 0, 0, 0.0, 0.0254),
    (3, 1, 'm/s²', 1, 1, 0.0, 1.0),
    (3, 2, 'mm/s²', 0, 0, 0.0, 0.001),
    (3, 3, 'gn', 0, 0, 0.0, 9.80665),
    (4, 1, 'm/s³', 1, 1, 0.0, 1.0),
    (5, 1, 's', 1, 1, 0.0, 1.0),
    (5, 2, 'ms', 0, 0, 0.0, 0.001),
    (5, 3, 'min', 0, 0, 0.0, 60.0),
    (5, 4, 'h', 0, 0, 0.0, 3600.0),
    (6, 1, '-', 1, 1, 0.0, 1.0),
    (6, 3, '%', 0, 0, 0.0, 0.01),
    (7, 1, 'W', 1, 0, 0.0, 1.0),
    (7, 2, 'kW', 0, 1, 0.0, 1000.0),
    (7, 3, 'hp', 0, 0, 0.0, 745.6999),
    (8, 1, 'kg', 1, 1, 0.0, 1.0),
    (8, 2, 'g', 0, 0, 0.0, 0.001),
    (8, 3, 't', 0, 0, 0.0, 1000.0),
    (8, 4, 'lb', 0, 0, 0.0, 0.45359237),
    (9, 1, 'N', 1, 1, 0.0, 1.0),
    (9, 2, 'kN', 0, 0, 0.0, 1000.0),
    (9, 3, 'lbf', 0, 0, 0.0, 4.448221615),
    (10, 1, 'kgm²', 1, 0, 0.0, 1.0),
    (10, 2, 'kgcm²', 0, 1, 0.0, 0.0001),
    (10, 3, 'kgmm²', 0, 0, 0.0, 1e-06),
    (11, 1, 'arcmin', 1, 1, 0.0, 1.0),
    (11, 2, 'arcsec', 0, 0, 0.0, 0.0166666667),
    (12, 1, 'K', 1, 0, 0.0, 1.0),
    (12, 2, '°C', 0, 1, 273.15, 1.0),
    (12, 3, '°F', 0, 0, 255.3722222, 0.5555555556),
    (13, 1, 'Nm', 1, 1, 0.0, 1.0),
    (13, 2, 'kNm', 0, 0, 0.0, 1000.0),
    (13, 3, 'Nmm', 0, 0, 0.0, 0.001),
    (13, 4, 'lbf in', 0, 0, 0.0, 0.112984829),
    (14, 1, 'kg/m³', 1, 1, 0.0, 1.0),
    (14, 2, 'g/cm³', 0, 0, 0.0, 1000.0),
    (15, 1, 'N/m', 1, 0, 0.0, 1.0),
    (15, 2, 'N/µm', 0, 1, 0.0, 1000000.0),
    (16, 1, 'rad/s', 1, 0, 0.0, 1.0),
    (16, 5, '1/min', 0, 1, 0.0, 0.1047197551),
    (16, 7, 'Hz', 0, 0, 0.0, 6.2831853072),
    (16, 9, '°/s', 0, 0, 0.0, 0.0174532925),
    (17, 1, 'Nm/rad', 1, 0, 0.0, 1.0),
    (17, 2, 'Nm/arcmin', 0, 1, 0.0, 3437.7467708),
    (17, 3, 'kNm/rad', 0, 0, 0.0, 1000.0),
    (18, 1, 'V', 1, 1, 0.0, 1.0),
    (19, 1, 'rad/s²', 1, 1, 0.0, 1.0),
    (19, 7, '°/s²', 0, 0, 0.0, 0.0174532925),
    (20, 1, 'rad/s³', 1, 1, 0.0, 1.0),
    (20, 3, '°/s³', 0, 0, 0.0, 0.0174532925),
    (21, 1, 'St.', 1, 1, 0.0, 1.0),
    (22, 1, 'J', 1, 1, 0.0, 1.0),
    (22, 2, 'kJ', 0, 0, 0.0, 1000.0),
    (22, 3, 'Wh', 0, 0, 0.0, 3600.0),
    (23, 1, 'A', 1, 1, 0.0, 1.0),
    (24, 1, 'm/U', 1, 0, 0.0, 1.0),
    (24, 2, 'mm/U', 0, 1, 0.0, 0.001),
    (25, 1, 'Nm/A', 1, 1, 0.0, 1.0),
    (26, 1, 'rad', 1, 0, 0.0, 1.0),
    (26, 2, '°', 0, 1, 0.0, 0.0174532925);

-- Masse: 004 Entities/ShortTable_Objects.vb class Maß (MassID is the Einheiten.Maß enum); the unit IDs Einheitensystem asks for (Zeit 1/4, Drehzahl 5/7/9, Länge 1/3, Weg 3/6, ...) exist
CREATE TABLE [Masse] (
    [MassID] SHORT,
    [MassBezeichnung] TEXT(50),
    [LanguageCode] TEXT(50),
    [PhysikalischeGroessenID] SHORT,
    [DefaultEinheitenIDMetrisch] SHORT,
    [DefaultEinheitenIDUS] SHORT,
    PRIMARY KEY ([MassID])
);
INSERT INTO [Masse] ([MassID], [MassBezeichnung], [LanguageCode], [PhysikalischeGroessenID], [DefaultEinheitenIDMetrisch], [DefaultEinheitenIDUS]) VALUES
    (1, 'Weg', 'Mass_1', 1, 3, 6),
    (2, 'Geschwindigkeit', 'Mass_2', 2, 1, 5),
    (3, 'Beschleunigung', 'Mass_3', 3, 1, 1),
    (4, 'Ruck', 'Mass_4', 4, 1, 1),
    (5, 'Zeit', 'Mass_5', 5, 1, 1),
    (6, 'Winkel', 'Mass_6', 26, 2, 2),
    (7, 'Wirkungsgrad', 'Mass_7', 6, 3, 3),
    (8, 'Leistung', 'Mass_8', 7, 2, 3),
    (9, 'Masse', 'Mass_9', 8, 1, 4),
    (10, 'Kraft', 'Mass_10', 9, 1, 3),
    (11, 'LineareSteifigkeit', 'Mass_11', 15, 2, 2),
    (12, 'Verdrehspiel', 'Mass_12', 11, 1, 1),
    (13, 'Temperatur', 'Mass_13', 12, 2, 3),
    (14, 'Drehzahl', 'Mass_14', 16, 5, 5),
    (15, 'Länge', 'Mass_15', 1, 3, 6),
    (16, 'Dichte', 'Mass_16', 14, 1, 1),
    (17, 'Trägheit', 'Mass_17', 10, 2, 2),
    (18, 'Drehmoment', 'Mass_18', 13, 1, 4),
    (19, 'Drehsteifigkeit', 'Mass_19', 17, 2, 2),
    (20, 'Spannung', 'Mass_20', 18, 1, 1),
    (21, 'Winkelbeschleunigung', 'Mass_21', 19, 1, 1),
    (22, 'Winkelruck', 'Mass_22', 20, 1, 1),
    (23, 'Anzahl', 'Mass_23', 21, 1, 1),
    (24, 'Energie', 'Mass_24', 22, 1, 1),
    (25, 'Strom', 'Mass_25', 23, 1, 1),
    (26, 'SteigungProUmdrehung', 'Mass_26', 24, 2, 2),
    (27, 'Lebensdauer', 'Mass_27', 5, 4, 4),
    (28, 'Drehmomentkonstante', 'Mass_28', 25, 1, 1),
    (29, 'Eigenfrequenz', 'Mass_29', 16, 7, 7),
    (30, 'Dimensionslos', 'Mass_30', 6, 1, 1),
    (31, 'Schleifenindex', 'Mass_31', 21, 1, 1);

-- TabellenSpalten: 004 Entities/Tabellenspalte.vb; TabellenspaltenRepository (TabellenName Getriebe/Motoren/Ritzel/Rad, ORDER BY Seq); 002 MotorBearbeiten.7.vb (SpcCaption by TabellenName and FeldnameDB)
CREATE TABLE [TabellenSpalten] (
    [TabellenName] TEXT(20),
    [FeldnameEntity] TEXT(50),
    [FeldnameDB] TEXT(50),
    [Seq] SHORT,
    [SpcCaption] TEXT(50),
    [TechnCaption] TEXT(50),
    [Ausblendbar] BIT,
    [StandardAnzeige] BIT,
    [MassID] SHORT,
    [Breite] SHORT,
    [Typ] SHORT,
    [FeldnameSprachtext] TEXT(50),
    [Ausgewählt] BIT,
    [EinheitenID] SHORT,
    PRIMARY KEY ([TabellenName], [FeldnameDB])
);
INSERT INTO [TabellenSpalten] ([TabellenName], [FeldnameEntity], [FeldnameDB], [Seq], [SpcCaption], [TechnCaption], [Ausblendbar], [StandardAnzeige], [MassID], [Breite], [Typ], [FeldnameSprachtext], [Ausgewählt], [EinheitenID]) VALUES
    ('Getriebe', 'Produktschluessel', 'Produktschluessel', 1, 'Spalte_Produktschluessel', NULL, 0, 1, 0, 80, 1, 'Spalte_Produktschluessel', 1, 0),
    ('Getriebe', 'Serie', 'Serie', 2, 'Spalte_Serie', NULL, 0, 1, 0, 80, 1, 'Spalte_Serie', 1, 0),
    ('Getriebe', 'Baugroesse', 'Baugroesse', 3, 'Spalte_Baugroesse', NULL, 0, 1, 23, 80, 3, 'Spalte_Baugroesse', 1, 1),
    ('Getriebe', 'Uebersetzung', 'Uebersetzung', 4, 'Spalte_Uebersetzung', NULL, 1, 1, 23, 80, 3, 'Spalte_Uebersetzung', 1, 1),
    ('Getriebe', 'T2Not', 'T2Not', 5, 'Spalte_T2Not', NULL, 1, 1, 18, 80, 3, 'Spalte_T2Not', 1, 1),
    ('Getriebe', 'Verdrehspiel', 'Verdrehspiel', 6, 'Spalte_Verdrehspiel', NULL, 1, 1, 12, 80, 3, 'Spalte_Verdrehspiel', 1, 1),
    ('Getriebe', 'J1', 'J1', 7, 'Spalte_J1', NULL, 1, 0, 17, 80, 3, 'Spalte_J1', 0, 2),
    ('Getriebe', 'Masse', 'Masse', 8, 'Spalte_Masse', NULL, 1, 0, 9, 80, 3, 'Spalte_Masse', 0, 1),
    ('Getriebe', 'Wirkungsgrad', 'Wirkungsgrad', 9, 'Spalte_Wirkungsgrad', NULL, 1, 0, 7, 80, 3, 'Spalte_Wirkungsgrad', 0, 3),
    ('Motoren', 'Hersteller', 'Hersteller', 1, 'Spalte_Hersteller', NULL, 0, 1, 0, 80, 1, 'Spalte_Hersteller', 1, 0),
    ('Motoren', 'Baureihe', 'Baureihe', 2, 'Spalte_Motorbaureihe', NULL, 0, 1, 0, 80, 1, 'Spalte_Motorbaureihe', 1, 0),
    ('Motoren', 'GrundTyp', 'GrundTyp', 3, 'Spalte_Grundtyp', NULL, 0, 1, 0, 80, 1, 'Spalte_Grundtyp', 1, 0),
    ('Motoren', 'Spezialtyp', 'Spezialtyp', 4, 'Spalte_Spezialtyp', NULL, 1, 1, 0, 80, 1, 'Spalte_Spezialtyp', 1, 0),
    ('Motoren', 'Nenndrehmoment', 'Nenndrehmoment', 5, 'Spalte_Nenndrehmoment', NULL, 1, 1, 18, 80, 3, 'Spalte_Nenndrehmoment', 1, 1),
    ('Motoren', 'Max_Drehmoment', 'Max_Drehmoment', 6, 'Spalte_MaxDrehmoment', NULL, 1, 1, 18, 80, 3, 'Spalte_MaxDrehmoment', 1, 1),
    ('Motoren', 'Nenndrehzahl', 'Nenndrehzahl', 7, 'Spalte_Nenndrehzahl', NULL, 1, 0, 14, 80, 3, 'Spalte_Nenndrehzahl', 0, 5),
    ('Motoren', 'Massenträgheitsmoment', 'Massenträgheitsmoment', 8, 'Spalte_Massentraegheitsmoment', NULL, 1, 0, 17, 80, 3, 'Spalte_Massentraegheitsmoment', 0, 2),
    ('Motoren', 'Leistung', 'Leistung', 9, 'Spalte_Leistung', NULL, 1, 0, 8, 80, 3, 'Spalte_Leistung', 0, 2),
    ('Motoren', 'Masse', 'Masse', 10, 'Spalte_Motormasse', NULL, 1, 0, 9, 80, 3, 'Spalte_Motormasse', 0, 1),
    ('Motoren', 'Abgekündigt', 'Abgekündigt', 11, 'Spalte_Abgekuendigt', NULL, 1, 0, 0, 80, 2, 'Spalte_Abgekuendigt', 0, 0),
    ('Ritzel', 'Ritzel_Typ', 'Ritzel_Typ', 1, 'Spalte_RitzelTyp', NULL, 0, 1, 0, 80, 1, 'Spalte_RitzelTyp', 1, 0),
    ('Ritzel', 'Modul', 'Modul', 2, 'Spalte_Modul', NULL, 0, 1, 15, 80, 3, 'Spalte_Modul', 1, 3),
    ('Ritzel', 'Zaehnezahl', 'Zaehnezahl', 3, 'Spalte_Zaehnezahl', NULL, 0, 1, 23, 80, 3, 'Spalte_Zaehnezahl', 1, 1),
    ('Ritzel', 'Waelzkreisdurchmesser', 'Waelzkreisdurchmesser', 4, 'Spalte_Waelzkreisdurchmesser', NULL, 1, 1, 15, 80, 3, 'Spalte_Waelzkreisdurchmesser', 1, 3),
    ('Ritzel', 'Tmax_Ritzel', 'Tmax_Ritzel', 5, 'Spalte_TmaxRitzel', NULL, 1, 1, 18, 80, 3, 'Spalte_TmaxRitzel', 1, 1),
    ('Rad', 'Benennung', 'Benennung', 1, 'Spalte_Benennung', NULL, 0, 1, 0, 80, 1, 'Spalte_Benennung', 1, 0),
    ('Rad', 'Durchmesser', 'Durchmesser', 2, 'Spalte_Durchmesser', NULL, 0, 1, 15, 80, 3, 'Spalte_Durchmesser', 1, 3),
    ('Rad', 'Masse', 'Masse', 3, 'Spalte_Radmasse', NULL, 0, 1, 9, 80, 3, 'Spalte_Radmasse', 1, 1);

-- Languages: 004 Entities/ShortTable_Objects.vb class Language; DropDownsRepository.GetLanguages (ORDER BY Sort); every LngID is a column of Translations
CREATE TABLE [Languages] (
    [LngID] TEXT(2),
    [SprachCode] TEXT(50),
    [HomepageLink] TEXT(255),
    [ActivationLink] TEXT(255),
    [CADUploadLink] TEXT(255),
    [URLLanguagePart] TEXT(10),
    [Sort] LONG,
    [Activ] BIT,
    [NewsLink] TEXT(255),
    [TDFLink] TEXT(255),
    PRIMARY KEY ([LngID])
);
INSERT INTO [Languages] ([LngID], [SprachCode], [HomepageLink], [ActivationLink], [CADUploadLink], [URLLanguagePart], [Sort], [Activ], [NewsLink], [TDFLink]) VALUES
    ('DE', 'Sprache_DE', 'https://www.norrovio.example/de', 'https://www.norrovio.example/de/aktivierung', 'https://www.norrovio.example/de/cad', 'de', 1, 1, 'https://www.norrovio.example/de/news', 'https://www.norrovio.example/de/tdf'),
    ('EN', 'Sprache_EN', 'https://www.norrovio.example/en', 'https://www.norrovio.example/en/activation', 'https://www.norrovio.example/en/cad', 'en', 2, 1, 'https://www.norrovio.example/en/news', 'https://www.norrovio.example/en/tdf');

-- LaenderListe: 004 Entities/ShortTable_Objects.vb class Land; 002 CadDatenForm.vb (Englisch, Deutsch by LandID)
CREATE TABLE [LaenderListe] (
    [LandID] LONG,
    [ISO3] TEXT(3),
    [ISO2] TEXT(2),
    [Englisch] TEXT(50),
    [Deutsch] TEXT(50),
    PRIMARY KEY ([LandID])
);
INSERT INTO [LaenderListe] ([LandID], [ISO3], [ISO2], [Englisch], [Deutsch]) VALUES
    (1, 'DEU', 'DE', 'Germany', 'Deutschland'),
    (2, 'AUT', 'AT', 'Austria', 'Österreich'),
    (3, 'CHE', 'CH', 'Switzerland', 'Schweiz'),
    (4, 'USA', 'US', 'United States', 'Vereinigte Staaten'),
    (5, 'FRA', 'FR', 'France', 'Frankreich');

-- LaenderStaaten: 004 Entities/ShortTable_Objects.vb class LandesStaat
CREATE TABLE [LaenderStaaten] (
    [LandID] LONG,
    [Staat] TEXT(50)
);
INSERT INTO [LaenderStaaten] ([LandID], [Staat]) VALUES
    (1, 'Baden-Württemberg'),
    (1, 'Bayern'),
    (1, 'Hessen'),
    (4, 'California'),
    (4, 'Michigan');

-- LaenderAreacode: 004 Entities/ShortTable_Objects.vb class LandesAreacode
CREATE TABLE [LaenderAreacode] (
    [LandID] LONG,
    [Areacode] TEXT(10)
);
INSERT INTO [LaenderAreacode] ([LandID], [Areacode]) VALUES
    (1, '+49'),
    (2, '+43'),
    (3, '+41'),
    (4, '+1'),
    (5, '+33');

-- Branchen: 004 Entities/Branche.vb; DropDownsRepository.GetBranchen (ORDER BY BranchenID)
CREATE TABLE [Branchen] (
    [BranchenID] LONG,
    [Branche] TEXT(50),
    [BrancheLngCode] TEXT(50),
    PRIMARY KEY ([BranchenID])
);
INSERT INTO [Branchen] ([BranchenID], [Branche], [BrancheLngCode]) VALUES
    (1, 'Maschinenbau', 'Branche_1'),
    (2, 'Automatisierung', 'Branche_2'),
    (3, 'Robotik', 'Branche_3'),
    (4, 'Verpackung', 'Branche_4');

-- Meldungen: 004 Entities/ShortTable_Objects.vb class Meldung; codes from the New Meldung("...") calls in 004/005/002 (Meldungstyp 1 Info, 2 Warnung, 3 Fehler)
CREATE TABLE [Meldungen] (
    [Meldungscode] TEXT(50),
    [LanguageCodeMeldung] TEXT(50),
    [Seite] LONG,
    [Meldungstyp] SHORT,
    PRIMARY KEY ([Meldungscode])
);
INSERT INTO [Meldungen] ([Meldungscode], [LanguageCodeMeldung], [Seite], [Meldungstyp]) VALUES
    ('Abtriebswelle_Sonderabtriebswelle', 'Meldung_Abtriebswelle_Sonderabtriebswelle', 10, 1),
    ('Dynamik_BerechnungNichtMoeglich', 'Meldung_Dynamik_BerechnungNichtMoeglich', 11, 3),
    ('Dynamik_BeschleunigungGroesserNull', 'Meldung_Dynamik_BeschleunigungGroesserNull', 12, 3),
    ('Dynamik_GeschwindigkeitBeschleunigungGleicheRichtung', 'Meldung_Dynamik_GeschwindigkeitBeschleunigungGleicheRichtung', 13, 3),
    ('Dynamik_GeschwindigkeitGroesserNull', 'Meldung_Dynamik_GeschwindigkeitGroesserNull', 14, 3),
    ('Dynamik_WegBeschleunigungGleicheRichtung', 'Meldung_Dynamik_WegBeschleunigungGleicheRichtung', 15, 3),
    ('Dynamik_WegGroesserNull', 'Meldung_Dynamik_WegGroesserNull', 16, 3),
    ('Dynamik_ZeitGroesserNull', 'Meldung_Dynamik_ZeitGroesserNull', 17, 3),
    ('Geometrieabgleich_BiegemomentNichtZulaessig', 'Meldung_Geometrieabgleich_BiegemomentNichtZulaessig', 18, 2),
    ('Geometrieabgleich_MotorNichtAnbaubar', 'Meldung_Geometrieabgleich_MotorNichtAnbaubar', 19, 3),
    ('Geometrieabgleich_MotorwelleZuBreit', 'Meldung_Geometrieabgleich_MotorwelleZuBreit', 20, 3),
    ('Geometrieabgleich_MotorwelleZuKurz', 'Meldung_Geometrieabgleich_MotorwelleZuKurz', 21, 2),
    ('Geometrieabgleich_ZentrierdurchmesserZuGross', 'Meldung_Geometrieabgleich_ZentrierdurchmesserZuGross', 22, 3),
    ('Geometrieabgleich_ZentrierdurchmesserZuKlein', 'Meldung_Geometrieabgleich_ZentrierdurchmesserZuKlein', 23, 2),
    ('Last_KomplexeLastdefinition_FehlendesBewegungsprofil', 'Meldung_Last_KomplexeLastdefinition_FehlendesBewegungsprofil', 24, 3),
    ('Last_KomplexeLastdefinition_GeschwindigkeitUnstetig', 'Meldung_Last_KomplexeLastdefinition_GeschwindigkeitUnstetig', 25, 2),
    ('Last_KomplexeLastdefinition_UngueltigerBereich', 'Meldung_Last_KomplexeLastdefinition_UngueltigerBereich', 26, 3),
    ('Last_Reversierbetrieb', 'Meldung_Last_Reversierbetrieb', 27, 1),
    ('Produkt_Abgekuendigt', 'Meldung_Produkt_Abgekuendigt', 28, 2),
    ('Produkt_ServicePhase', 'Meldung_Produkt_ServicePhase', 29, 2),
    ('Wickler_ZugkraftreduzierungGroesserZugkraft', 'Meldung_Wickler_ZugkraftreduzierungGroesserZugkraft', 30, 3),
    ('Getriebe_KeinGetriebe', 'Meldung_Getriebe_KeinGetriebe', 31, 1),
    ('Getriebe_MaxAbtriebsdrehmomentUeberschritten', 'Meldung_Getriebe_MaxAbtriebsdrehmomentUeberschritten', 32, 3),
    ('Getriebe_MaxAntriebsdrehzahlUeberschritten', 'Meldung_Getriebe_MaxAntriebsdrehzahlUeberschritten', 33, 3),
    ('Getriebe_MittlereAntriebsdrehzahlUeberschritten', 'Meldung_Getriebe_MittlereAntriebsdrehzahlUeberschritten', 34, 2),
    ('Getriebe_RadialkraftUeberschritten', 'Meldung_Getriebe_RadialkraftUeberschritten', 35, 3),
    ('Getriebe_AxialkraftUeberschritten', 'Meldung_Getriebe_AxialkraftUeberschritten', 36, 3),
    ('Getriebe_LebensdauerUnterschritten', 'Meldung_Getriebe_LebensdauerUnterschritten', 37, 2),
    ('Motor_MaxDrehmomentUeberschritten', 'Meldung_Motor_MaxDrehmomentUeberschritten', 38, 3),
    ('Motor_MaxDrehzahlUeberschritten', 'Meldung_Motor_MaxDrehzahlUeberschritten', 39, 3),
    ('Motor_EffektivesDrehmomentUeberschritten', 'Meldung_Motor_EffektivesDrehmomentUeberschritten', 40, 2),
    ('Motor_LambdaUeberschritten', 'Meldung_Motor_LambdaUeberschritten', 41, 2);

-- HelpNavi: 004 Entities/HelpNaviEintrag.vb; 002 Application.GetHelpNaviEintrag (FormID is a control path like \MainFormNORROVIO\Name) and MainForm.7 GetHilfeSeite (FormID, Page)
CREATE TABLE [HelpNavi] (
    [FormID] TEXT(255),
    [Parameter] LONG,
    [Page] LONG,
    [Kommentar] TEXT(255)
);
INSERT INTO [HelpNavi] ([FormID], [Parameter], [Page], [Kommentar]) VALUES
    ('\MainFormNORROVIO', 0, 1, 'Hauptfenster'),
    ('\MainFormNORROVIO\Regelstrecke', 0, 5, 'Regelstrecke'),
    ('\MainFormNORROVIO\Meldungen', 0, 12, 'Meldungen'),
    ('\StartBildschirm', 0, 2, 'Startbildschirm'),
    ('\MotorBearbeiten', 0, 20, 'Eigene Motoren');

-- MessuhrenAufrufsorte: 004 Regelstrecke/Messuhren/MessuhrenChartSettings.LoadVoreinstellungen (AufrufsID 0..20, KurvenFilter is the WHERE clause of the curve query)
CREATE TABLE [MessuhrenAufrufsorte] (
    [AufrufsID] LONG,
    [Sprachcode] TEXT(50),
    [DiagrammCount] LONG,
    [KurvenFilter] TEXT(255),
    PRIMARY KEY ([AufrufsID])
);
INSERT INTO [MessuhrenAufrufsorte] ([AufrufsID], [Sprachcode], [DiagrammCount], [KurvenFilter]) VALUES
    (1, 'Messuhr_Ort_Abtrieb', 2, 'MessuhrenOrte.MUID IN (1, 2)'),
    (2, 'Messuhr_Ort_Motor', 1, 'MessuhrenOrte.MUID = 2');

-- MessuhrenOrte: ditto (MUType is MessuhrType)
CREATE TABLE [MessuhrenOrte] (
    [MUID] LONG,
    [MUType] LONG,
    [Sort] LONG,
    [Sprachcode] TEXT(50),
    PRIMARY KEY ([MUID])
);
INSERT INTO [MessuhrenOrte] ([MUID], [MUType], [Sort], [Sprachcode]) VALUES
    (1, 1, 1, 'Messuhr_Ort_Abtrieb'),
    (2, 2, 2, 'Messuhr_Ort_Motor');

-- MessuhrenParameter: ditto (ParameterID is Messuhrparameter, Farbe "R,G,B")
CREATE TABLE [MessuhrenParameter] (
    [ParameterID] LONG,
    [Sprachcode] TEXT(50),
    [SprachcodeLegende] TEXT(50),
    [Farbe] TEXT(20),
    [Sort] LONG,
    PRIMARY KEY ([ParameterID])
);
INSERT INTO [MessuhrenParameter] ([ParameterID], [Sprachcode], [SprachcodeLegende], [Farbe], [Sort]) VALUES
    (2, 'Messuhr_Drehzahl', 'Messuhr_Drehzahl_Legende', '0,0,255', 1),
    (5, 'Messuhr_Drehmoment', 'Messuhr_Drehmoment_Legende', '255,0,0', 2);

-- MessuhrenKurven: ditto (Index is the curve slot 0..6)
CREATE TABLE [MessuhrenKurven] (
    [KurvenID] LONG,
    [MUOID] LONG,
    [ParameterID] LONG,
    [Index] LONG,
    PRIMARY KEY ([KurvenID])
);
INSERT INTO [MessuhrenKurven] ([KurvenID], [MUOID], [ParameterID], [Index]) VALUES
    (1, 1, 2, 1),
    (2, 1, 5, 2),
    (3, 2, 2, 1),
    (4, 2, 5, 2);

-- MessuhrenSettings: ditto (the preselected curves per place)
CREATE TABLE [MessuhrenSettings] (
    [AufrufsOrtID] LONG,
    [KurvenIndex] LONG,
    [KurvenID] LONG
);
INSERT INTO [MessuhrenSettings] ([AufrufsOrtID], [KurvenIndex], [KurvenID]) VALUES
    (1, 1, 1),
    (1, 2, 2),
    (2, 1, 3);

-- Translations: 015 Language/V2 (LanguagePerCol: PrimaryField LanguageCode, one column per language code, Setting from 002 Application.vb; table layout of CreateTablesTask); every Languages.LngID is a column
CREATE TABLE [Translations] (
    [SPCID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [LanguageCode] TEXT(100) NOT NULL,
    [DE] MEMO,
    [EN] MEMO,
    [CreateDate] DATETIME
);
CREATE UNIQUE INDEX [Translations_idx_languageCode] ON [Translations] ([LanguageCode]);
INSERT INTO [Translations] ([LanguageCode], [DE], [EN]) VALUES
    ('Aktivierung_DatenAendern', 'Daten ändern', 'Change data'),
    ('Aktivierung_EMailWiederholen', 'E-Mail-Adresse wiederholen', 'Repeat e-mail address'),
    ('Aktivierung_EMailWiederholungFalsch', 'Die E-Mail-Adressen stimmen nicht überein.', 'The e-mail addresses do not match.'),
    ('Aktivierung_EmailErneutSenden', 'E-Mail erneut senden', 'Send the e-mail again'),
    ('Aktivierung_ErneutVersuchen', 'Erneut versuchen', 'Try again'),
    ('Aktivierung_MsgDatenGeaendert', 'Ihre Daten wurden geändert. Bitte aktivieren Sie NORROVIO erneut.', 'Your data have changed. Please activate NORROVIO again.'),
    ('Aktivierung_MsgLizenzUngueltigNachNeustart', 'Die Lizenz ist nach dem Neustart ungültig.', 'The licence is invalid after the restart.'),
    ('Aktivierung_NeuAktivieren', 'Neu aktivieren', 'Activate again'),
    ('Aktivierung_Offline', 'Offline-Aktivierung', 'Offline activation'),
    ('Aktivierung_Offline_Schritt1', '1. Speichern Sie die Anfragedatei.', '1. Save the request file.'),
    ('Aktivierung_Offline_Schritt2', '2. Senden Sie die Anfragedatei per E-Mail.', '2. Send the request file by e-mail.'),
    ('Aktivierung_Offline_Schritt3', '3. Sie erhalten einen Lizenzschlüssel.', '3. You receive a licence key.'),
    ('Aktivierung_Offline_Schritt4', '4. Geben Sie den Lizenzschlüssel ein.', '4. Enter the licence key.'),
    ('Aktivierung_Offline_UngueltigerLizenzschluessel', 'Der Lizenzschlüssel ist ungültig.', 'The licence key is invalid.'),
    ('Aktivierung_Registrieren', 'Registrieren', 'Register'),
    ('Aktivierung_Status_CodeAbgelaufen', 'Der Aktivierungszeitraum ist abgelaufen.', 'The activation period has expired.'),
    ('Aktivierung_Status_DatenAbrufen', 'Daten werden abgerufen ...', 'Retrieving data ...'),
    ('Aktivierung_Status_Licensed', 'Lizenziert', 'Licensed'),
    ('Aktivierung_Status_Registered', 'Registriert: bitte bestätigen Sie die E-Mail.', 'Registered: please confirm the e-mail.'),
    ('Aktivierung_Status_Unregistered', 'Nicht registriert', 'Not registered'),
    ('Aktivierung_Verbindungsfehler', 'Keine Verbindung zum Lizenzserver', 'No connection to the licence server'),
    ('Baureihe_NP_Beschreibung', 'Koaxiales Planetengetriebe', 'Inline planetary gearbox'),
    ('Baureihe_NW_Beschreibung', 'Winkel-Planetengetriebe', 'Right-angle planetary gearbox'),
    ('Branche_1', 'Maschinenbau', 'Mechanical engineering'),
    ('Branche_2', 'Automatisierung', 'Automation'),
    ('Branche_3', 'Robotik', 'Robotics'),
    ('Branche_4', 'Verpackung', 'Packaging'),
    ('Einstellungen', 'Einstellungen', 'Settings'),
    ('Fenster_Berechnungsergebnisse', 'Berechnungsergebnisse', 'Calculation results'),
    ('Fenster_Expertenergebnisse', 'Expertenergebnisse', 'Expert results'),
    ('Fenster_Meldungen', 'Meldungen', 'Messages'),
    ('Lizenzierung_DeutschlandPlzFehler', 'Eine deutsche Postleitzahl hat fünf Ziffern.', 'A German postcode has five digits.'),
    ('Mass_1', 'Weg', 'Path'),
    ('Mass_10', 'Kraft', 'Force'),
    ('Mass_11', 'LineareSteifigkeit', 'Linear stiffness'),
    ('Mass_12', 'Verdrehspiel', 'Backlash'),
    ('Mass_13', 'Temperatur', 'Temperature'),
    ('Mass_14', 'Drehzahl', 'Speed'),
    ('Mass_15', 'Länge', 'Length'),
    ('Mass_16', 'Dichte', 'Density'),
    ('Mass_17', 'Trägheit', 'Inertia'),
    ('Mass_18', 'Drehmoment', 'Torque'),
    ('Mass_19', 'Drehsteifigkeit', 'Torsional stiffness'),
    ('Mass_2', 'Geschwindigkeit', 'Velocity'),
    ('Mass_20', 'Spannung', 'Voltage'),
    ('Mass_21', 'Winkelbeschleunigung', 'Angular acceleration'),
    ('Mass_22', 'Winkelruck', 'Angular jerk'),
    ('Mass_23', 'Anzahl', 'Quantity'),
    ('Mass_24', 'Energie', 'Energy'),
    ('Mass_25', 'Strom', 'Current'),
    ('Mass_26', 'SteigungProUmdrehung', 'Lead'),
    ('Mass_27', 'Lebensdauer', 'Service life'),
    ('Mass_28', 'Drehmomentkonstante', 'Torque constant'),
    ('Mass_29', 'Eigenfrequenz', 'Natural frequency'),
    ('Mass_3', 'Beschleunigung', 'Acceleration'),
    ('Mass_4', 'Ruck', 'Jerk'),
    ('Mass_5', 'Zeit', 'Time'),
    ('Mass_6', 'Winkel', 'Angle'),
    ('Mass_7', 'Wirkungsgrad', 'Efficiency'),
    ('Mass_8', 'Leistung', 'Power'),
    ('Mass_9', 'Masse', 'Mass'),
    ('Meldung_Abtriebswelle_Sonderabtriebswelle', 'Für die Abtriebswelle ist eine Sonderabtriebswelle gewählt.', 'A special output shaft is selected.'),
    ('Meldung_Dynamik_BerechnungNichtMoeglich', 'Die Dynamik kann mit diesen Werten nicht berechnet werden.', 'The dynamics cannot be calculated from these values.'),
    ('Meldung_Dynamik_BeschleunigungGroesserNull', 'Die Beschleunigung muss größer als null sein.', 'The acceleration must be greater than zero.'),
    ('Meldung_Dynamik_GeschwindigkeitBeschleunigungGleicheRichtung', 'Geschwindigkeit und Beschleunigung müssen dieselbe Richtung haben.', 'Velocity and acceleration must have the same direction.'),
    ('Meldung_Dynamik_GeschwindigkeitGroesserNull', 'Die Geschwindigkeit muss größer als null sein.', 'The velocity must be greater than zero.'),
    ('Meldung_Dynamik_WegBeschleunigungGleicheRichtung', 'Weg und Beschleunigung müssen dieselbe Richtung haben.', 'Path and acceleration must have the same direction.'),
    ('Meldung_Dynamik_WegGroesserNull', 'Der Weg muss größer als null sein.', 'The path must be greater than zero.'),
    ('Meldung_Dynamik_ZeitGroesserNull', 'Die Zeit muss größer als null sein.', 'The time must be greater than zero.'),
    ('Meldung_Geometrieabgleich_BiegemomentNichtZulaessig', 'Das Biegemoment am Motorflansch ist nicht zulässig.', 'The bending moment at the motor flange is not permissible.'),
    ('Meldung_Geometrieabgleich_MotorNichtAnbaubar', 'Der Motor kann an dieses Getriebe nicht angebaut werden.', 'The motor cannot be mounted to this gearbox.'),
    ('Meldung_Geometrieabgleich_MotorwelleZuBreit', 'Die Motorwelle ist zu dick für das Spannsystem ({Durchmesser}).', 'The motor shaft is too thick for the clamping system ({Durchmesser}).'),
    ('Meldung_Geometrieabgleich_MotorwelleZuKurz', 'Die Motorwelle ist zu kurz.', 'The motor shaft is too short.'),
    ('Meldung_Geometrieabgleich_ZentrierdurchmesserZuGross', 'Der Zentrierdurchmesser des Motors ist zu groß.', 'The centring diameter of the motor is too large.'),
    ('Meldung_Geometrieabgleich_ZentrierdurchmesserZuKlein', 'Der Zentrierdurchmesser des Motors ist zu klein.', 'The centring diameter of the motor is too small.'),
    ('Meldung_Last_KomplexeLastdefinition_FehlendesBewegungsprofil', 'Der Lastdefinition fehlt ein Bewegungsprofil.', 'The load definition lacks a motion profile.'),
    ('Meldung_Last_KomplexeLastdefinition_GeschwindigkeitUnstetig', 'Die Geschwindigkeit der Lastdefinition ist unstetig.', 'The velocity of the load definition is discontinuous.'),
    ('Meldung_Last_KomplexeLastdefinition_UngueltigerBereich', 'Die Lastdefinition enthält einen ungültigen Bereich.', 'The load definition contains an invalid range.'),
    ('Meldung_Last_Reversierbetrieb', 'Die Last wird im Reversierbetrieb gefahren.', 'The load runs in reversing operation.'),
    ('Meldung_Produkt_Abgekuendigt', 'Das Produkt ist abgekündigt.', 'The product is discontinued.'),
    ('Meldung_Produkt_ServicePhase', 'Das Produkt ist in der Servicephase.', 'The product is in its service phase.'),
    ('Meldung_Wickler_ZugkraftreduzierungGroesserZugkraft', 'Die Zugkraftreduzierung ist größer als die Zugkraft.', 'The tension reduction is greater than the tension.'),
    ('Menu_NeuesProjekt', 'Neues Projekt', 'New project'),
    ('Menu_NORROVIOBeenden', 'NORROVIO beenden', 'Exit NORROVIO'),
    ('Menu_ProjektOeffnen', 'Projekt öffnen', 'Open project'),
    ('Menu_ProjektSchließen', 'Projekt schließen', 'Close project'),
    ('Menu_Speichern', 'Speichern', 'Save'),
    ('Menu_SpeichernUnter', 'Speichern unter', 'Save as'),
    ('Messuhr_Drehmoment', 'Drehmoment', 'Torque'),
    ('Messuhr_Drehmoment_Legende', 'T', 'T'),
    ('Messuhr_Drehzahl', 'Drehzahl', 'Speed'),
    ('Messuhr_Drehzahl_Legende', 'n', 'n'),
    ('Messuhr_Ort_Abtrieb', 'Abtrieb', 'Output'),
    ('Messuhr_Ort_Motor', 'Motor', 'Motor'),
    ('Msg_DateiversionUngueltig', 'Die Dateiversion ist ungültig.', 'The file version is invalid.'),
    ('Msg_DragDrop_FalschesDateiformat', 'Das Dateiformat wird nicht unterstützt.', 'The file format is not supported.'),
    ('Msg_DragDrop_NurEineDateiAuswaehlen', 'Bitte nur eine Datei auswählen.', 'Please select one file only.'),
    ('Msg_KeineLizenzBerechtigung', 'Ihre Lizenz berechtigt nicht zu dieser Funktion.', 'Your licence does not cover this function.'),
    ('Msg_PassendeGetriebeMotorKombination', 'Es gibt keine passende Getriebe-Motor-Kombination.', 'There is no matching gearbox and motor combination.'),
    ('Msg_SonderabtriebswelleDeaktiviert', 'Die Sonderabtriebswelle wurde deaktiviert.', 'The special output shaft was deactivated.'),
    ('NORROVIO_Abbrechen', 'Abbrechen', 'Cancel'),
    ('norrovio_Anrede', 'Anrede', 'Salutation'),
    ('norrovio_cmdAktivieren', 'Aktivieren', 'Activate'),
    ('norrovio_cmdSchliessen', 'Schließen', 'Close'),
    ('NORROVIO_Dateieigenschaften', 'Dateieigenschaften', 'File properties'),
    ('norrovio_Dateiname', 'Dateiname', 'File name'),
    ('norrovio_Details', 'Details', 'Details'),
    ('norrovio_Dr', 'Dr.', 'Dr'),
    ('NORROVIO_Durchsuchen', 'Durchsuchen', 'Browse'),
    ('NORROVIO_ErstellDatum', 'Erstellt am', 'Created on'),
    ('NORROVIO_Ersteller', 'Ersteller', 'Created by'),
    ('norrovio_Drucken', 'Drucken', 'Print'),
    ('norrovio_Filter_extremleise', 'extrem leise', 'extremely quiet'),
    ('norrovio_Filter_leise', 'leise', 'quiet'),
    ('norrovio_Filter_sehrleise', 'sehr leise', 'very quiet'),
    ('norrovio_FrageDateiSpeichern', 'Sollen die Änderungen gespeichert werden?', 'Save the changes?'),
    ('norrovio_fraPersDaten', 'Persönliche Daten', 'Personal data'),
    ('norrovio_Frau', 'Frau', 'Ms'),
    ('NORROVIO_GeaendertAm', 'Geändert am', 'Changed on'),
    ('NORROVIO_GeaendertVon', 'Geändert von', 'Changed by'),
    ('norrovio_Herr', 'Herr', 'Mr'),
    ('norrovio_Hilfe_VorlageOeffnen', 'Vorlage öffnen', 'Open template'),
    ('NORROVIO_Info', 'Info', 'Info'),
    ('norrovio_Kennlinienauslegung', 'Kennlinienauslegung', 'Characteristic curve design'),
    ('NORROVIO_Kopie', 'Kopie', 'Copy'),
    ('norrovio_LastInUse', 'Die Last wird verwendet.', 'The load is in use.'),
    ('norrovio_lblAnRizDaten', 'Antriebsritzellagerung', 'Input pinion bearings'),
    ('norrovio_lblAWLDaten', 'Abtriebswellenlagerung', 'Output shaft bearings'),
    ('norrovio_lblBranche', 'Branche', 'Industry'),
    ('norrovio_lblEMail', 'E-Mail', 'E-mail'),
    ('norrovio_lblFax', 'Fax', 'Fax'),
    ('norrovio_lblFirma', 'Firma', 'Company'),
    ('norrovio_lblFunktion', 'Funktion', 'Position'),
    ('norrovio_lblKommSprache', 'Kommunikationssprache', 'Language for communication'),
    ('norrovio_lblLand', 'Land', 'Country'),
    ('norrovio_lblNachname', 'Nachname', 'Last name'),
    ('norrovio_lblOrt', 'Ort', 'City'),
    ('norrovio_lblPLDaten', 'Planetenradlagerung', 'Planet gear bearings'),
    ('norrovio_lblPlTrDaten', 'Planetenträgerlagerung', 'Planet carrier bearings'),
    ('norrovio_lblPLZ', 'PLZ', 'Postcode'),
    ('norrovio_lblStaat', 'Bundesland', 'State'),
    ('norrovio_lblStatus', 'Status', 'Status'),
    ('norrovio_lblStrasse', 'Straße', 'Street'),
    ('norrovio_lblTelecode', 'Vorwahl', 'Dialling code'),
    ('norrovio_lblTelefon', 'Telefon', 'Phone'),
    ('norrovio_lblVorname', 'Vorname', 'First name'),
    ('norrovio_lblWSLDaten', 'Winkelstufenlagerung', 'Right-angle stage bearings'),
    ('NORROVIO_Lizenzierung_KommSpracheWaehlen', 'Bitte wählen Sie eine Kommunikationssprache.', 'Please choose a language for communication.'),
    ('NORROVIO_Massenträgheitsrechner', 'Massenträgheitsrechner', 'Inertia calculator'),
    ('norrovio_mnuDirekthilfe', 'Direkthilfe', 'Context help'),
    ('norrovio_mnuDrehtisch', 'Drehtisch', 'Rotary table'),
    ('norrovio_mnuFahrantrieb', 'Fahrantrieb', 'Travel drive'),
    ('norrovio_mnuFoerderband', 'Förderband', 'Conveyor belt'),
    ('norrovio_mnuOWickler', 'Oberflächenwickler', 'Surface winder'),
    ('norrovio_mnuRiemen', 'Riemenantrieb', 'Belt drive'),
    ('norrovio_mnuRitzelZahnstangen', 'Ritzel-Zahnstange', 'Rack and pinion'),
    ('norrovio_mnuSchubkurbel', 'Schubkurbel', 'Slider crank'),
    ('norrovio_mnuSpindel', 'Spindel', 'Spindle'),
    ('norrovio_mnuZWickler', 'Zentrumswickler', 'Centre winder'),
    ('norrovio_msg_AlreadyActivated', 'NORROVIO ist bereits aktiviert.', 'NORROVIO is already activated.'),
    ('norrovio_msg_DifferentKey', 'Der Schlüssel gehört zu einer anderen Installation.', 'The key belongs to another installation.'),
    ('norrovio_msg_LizenzAbgelaufen', 'Ihre Lizenz ist abgelaufen.', 'Your licence has expired.'),
    ('norrovio_msg_SoftwareAktualisieren', 'Bitte aktualisieren Sie die Software.', 'Please update the software.'),
    ('NORROVIO_Msg_UpdateVerfuegbar', 'Eine neue Version von NORROVIO ist verfügbar.', 'A new version of NORROVIO is available.'),
    ('NORROVIO_Msg_UpdateVerfuegbar_Titel', 'Update verfügbar', 'Update available'),
    ('NORROVIO_MsgDateiExistiertNicht', 'Die Datei existiert nicht.', 'The file does not exist.'),
    ('norrovio_msgPromptMissingValue', 'Bitte füllen Sie alle Pflichtfelder aus.', 'Please fill in all required fields.'),
    ('NORROVIO_MsgTabSchließen', 'Soll die Auslegung geschlossen werden?', 'Close this design?'),
    ('norrovio_Nenndatenauslegung', 'Nenndatenauslegung', 'Rated data design'),
    ('NORROVIO_Oeffnen', 'Öffnen', 'Open'),
    ('norrovio_OP8Edit', 'Sonderabtriebswelle bearbeiten', 'Edit special output shaft'),
    ('NORROVIO_Pflichtfeld', 'Pflichtfeld', 'Required field'),
    ('norrovio_OU_Internet', 'Keine Verbindung zum Internet.', 'No connection to the internet.'),
    ('norrovio_Prof', 'Prof.', 'Prof'),
    ('NORROVIO_Regelstreckenvergleich', 'Auslegungsvergleich', 'Design comparison'),
    ('NORROVIO_Verzahnung', 'Verzahnung', 'Gearing'),
    ('norrovio_TraceModusAktivieren', 'Trace-Modus aktivieren', 'Activate trace mode'),
    ('norrovio_tstcmdAllgLast', 'Allgemeine Last', 'General load'),
    ('OnlineUpdate_NoRights', 'Für das Update fehlen Schreibrechte.', 'The update lacks write permission.'),
    ('OnlineUpdate_UpdateNow', 'Jetzt aktualisieren', 'Update now'),
    ('Option_Abtriebswelle', 'Abtriebswelle', 'Output shaft'),
    ('Option_Antrieb', 'Antrieb', 'Input'),
    ('Option_Spannsystem', 'Spannsystem', 'Clamping system'),
    ('PG_Anzahl', 'Anzahl', 'Quantity'),
    ('PG_Beschleunigung', 'Beschleunigung', 'Acceleration'),
    ('PG_Dichte', 'Dichte', 'Density'),
    ('PG_Drehmoment', 'Drehmoment', 'Torque'),
    ('PG_Drehmomentkonstante', 'Drehmomentkonstante', 'Torque constant'),
    ('PG_Drehsteifigkeit', 'Verdrehsteifigkeit', 'Torsional stiffness'),
    ('PG_ElektrischeSpannung', 'Spannung', 'Voltage'),
    ('PG_Energie', 'Energie', 'Energy'),
    ('PG_Geschwindigkeit', 'Geschwindigkeit', 'Velocity'),
    ('PG_Kraft', 'Kraft', 'Force'),
    ('PG_Laenge', 'Länge', 'Length'),
    ('PG_Leistung', 'Leistung', 'Power'),
    ('PG_LineareSteifigkeit', 'Lineare Steifigkeit', 'Linear stiffness'),
    ('PG_Masse', 'Masse', 'Mass'),
    ('PG_Ruck', 'Ruck', 'Jerk'),
    ('PG_SteigungProUmdrehung', 'Steigung', 'Lead'),
    ('PG_Strom', 'Strom', 'Current'),
    ('PG_Temperatur', 'Temperatur', 'Temperature'),
    ('PG_Traegheit', 'Massenträgheit', 'Inertia'),
    ('PG_Verdrehspiel', 'Verdrehspiel', 'Backlash'),
    ('PG_Winkel', 'Winkel', 'Angle'),
    ('PG_Winkelbeschleunigung', 'Winkelbeschleunigung', 'Angular acceleration'),
    ('PG_Winkelgeschwindigkeit', 'Drehzahl', 'Speed'),
    ('PG_Winkelruck', 'Winkelruck', 'Angular jerk'),
    ('PG_Wirkungsgrad', 'Wirkungsgrad', 'Efficiency'),
    ('PG_Zeit', 'Zeit', 'Time'),
    ('Projekt_Titel', 'Projekt', 'Project'),
    ('Regelstrecke_Applikation', 'Applikation', 'Application'),
    ('Regelstrecke_Auslegung', 'Auslegung', 'Design'),
    ('Regelstrecke_Experte_DynamischeWellensicherheit', 'Dynamische Wellensicherheit', 'Dynamic shaft safety'),
    ('Regelstrecke_Experte_StatischeWellensicherheit', 'Statische Wellensicherheit', 'Static shaft safety'),
    ('Regelstrecke_Experte_Thermik', 'Thermik', 'Thermal behaviour'),
    ('Regelstrecke_Experte_Uebertragungselemente', 'Übertragungselemente', 'Transmission elements'),
    ('Regelstrecke_Experte_Zusatzinformationen', 'Zusatzinformationen', 'Additional information'),
    ('Regelstrecke_Getriebe', 'Getriebe', 'Gearbox'),
    ('Regelstrecke_Motor', 'Motor', 'Motor'),
    ('Regelstrecke_Ritzel', 'Ritzel', 'Pinion'),
    ('Ribbon_AllgemeineEinstellungen', 'Allgemeine Einstellungen', 'General settings'),
    ('Ribbon_AuslegungDuplizieren', 'Auslegung duplizieren', 'Duplicate design'),
    ('Ribbon_Benutzerversion', 'Benutzerversion', 'User version'),
    ('Ribbon_BestellanfrageGetriebe', 'Bestellanfrage Getriebe', 'Gearbox order request'),
    ('Ribbon_Dokumentation', 'Dokumentation', 'Documentation'),
    ('Ribbon_EigeneMotoren', 'Eigene Motoren', 'Own motors'),
    ('Ribbon_Einheiten', 'Einheiten', 'Units'),
    ('Ribbon_Einheitenrechner', 'Einheitenrechner', 'Unit converter'),
    ('Ribbon_Energierechner', 'Energierechner', 'Energy calculator'),
    ('Ribbon_FensterStandard', 'Standardfenster', 'Default windows'),
    ('Ribbon_Hilfe', 'Hilfe', 'Help'),
    ('Ribbon_Hinzuladen', 'Hinzuladen', 'Add from file'),
    ('Ribbon_Homepage', 'Homepage', 'Homepage'),
    ('Ribbon_KatalogePDF', 'Kataloge (PDF)', 'Catalogues (PDF)'),
    ('Ribbon_Kontakt', 'Kontakt', 'Contact'),
    ('Ribbon_Leistungsrechner', 'Leistungsrechner', 'Power calculator'),
    ('Ribbon_Lizenzierung', 'Lizenzierung', 'Licensing'),
    ('Ribbon_Lizenzierungsformular', 'Lizenzierungsformular', 'Licence form'),
    ('Ribbon_NeueRegelstrecke', 'Neue Auslegung', 'New design'),
    ('Ribbon_OnlineUpdate', 'Online-Update', 'Online update'),
    ('Ribbon_Positionsrechner', 'Positionsrechner', 'Position calculator'),
    ('Ribbon_Programminfo', 'Programminfo', 'About'),
    ('Ribbon_ProjektOeffnen', 'Projekt öffnen', 'Open project'),
    ('Ribbon_ProjektSpeichern', 'Projekt speichern', 'Save project'),
    ('Ribbon_Regelstrecke', 'Auslegung', 'Design'),
    ('Ribbon_RegelstreckeDokumentieren', 'Auslegung dokumentieren', 'Document design'),
    ('Ribbon_Releaseinformationen', 'Releaseinformationen', 'Release notes'),
    ('Ribbon_Rückgängig', 'Rückgängig', 'Undo'),
    ('Ribbon_Sonderwellenrechner', 'Sonderwellenrechner', 'Special shaft calculator'),
    ('Ribbon_Sprache', 'Sprache', 'Language'),
    ('Ribbon_TitelUndKommentar', 'Titel und Kommentar', 'Title and comment'),
    ('Ribbon_Tools', 'Werkzeuge', 'Tools'),
    ('Ribbon_Wiederholen', 'Wiederholen', 'Redo'),
    ('ShowNoMore', 'Nicht mehr anzeigen', 'Do not show again'),
    ('Spalte_Abgekuendigt', 'Abgekündigt', 'Discontinued'),
    ('Spalte_Baugroesse', 'Baugröße', 'Size'),
    ('Spalte_Benennung', 'Benennung', 'Name'),
    ('Spalte_Durchmesser', 'Durchmesser', 'Diameter'),
    ('Spalte_Grundtyp', 'Grundtyp', 'Base type'),
    ('Spalte_Hersteller', 'Hersteller', 'Manufacturer'),
    ('Spalte_J1', 'Massenträgheit', 'Inertia'),
    ('Spalte_Leistung', 'Leistung', 'Power'),
    ('Spalte_Masse', 'Masse', 'Mass'),
    ('Spalte_Massentraegheitsmoment', 'Massenträgheitsmoment', 'Moment of inertia'),
    ('Spalte_MaxDrehmoment', 'Max. Drehmoment', 'Max. torque'),
    ('Spalte_Modul', 'Modul', 'Module'),
    ('Spalte_Motorbaureihe', 'Baureihe', 'Series'),
    ('Spalte_Motormasse', 'Masse', 'Mass'),
    ('Spalte_Nenndrehmoment', 'Nenndrehmoment', 'Rated torque'),
    ('Spalte_Nenndrehzahl', 'Nenndrehzahl', 'Rated speed'),
    ('Spalte_Produktschluessel', 'Produktschlüssel', 'Product key'),
    ('Spalte_Radmasse', 'Masse', 'Mass'),
    ('Spalte_RitzelTyp', 'Ritzeltyp', 'Pinion type'),
    ('Spalte_Serie', 'Baureihe', 'Series'),
    ('Spalte_Spezialtyp', 'Spezialtyp', 'Special type'),
    ('Spalte_T2Not', 'Not-Aus-Moment', 'Emergency stop torque'),
    ('Spalte_TmaxRitzel', 'Max. Drehmoment', 'Max. torque'),
    ('Spalte_Uebersetzung', 'Übersetzung', 'Ratio'),
    ('Spalte_Verdrehspiel', 'Verdrehspiel', 'Backlash'),
    ('Spalte_Waelzkreisdurchmesser', 'Wälzkreisdurchmesser', 'Pitch diameter'),
    ('Spalte_Wirkungsgrad', 'Wirkungsgrad', 'Efficiency'),
    ('Spalte_Zaehnezahl', 'Zähnezahl', 'Number of teeth'),
    ('Sprache_DE', 'Deutsch', 'German'),
    ('Sprache_EN', 'Englisch', 'English'),
    ('StartBildschirm_DateinameSpaltenTitel', 'Dateiname', 'File name'),
    ('StartBildschirm_EineNeueAuslegungDurchfuehren', 'Eine neue Auslegung durchführen', 'Start a new design'),
    ('StartBildschirm_EineZuletztVerwendeteRegelstreckeOeffnen', 'Eine zuletzt verwendete Auslegung öffnen', 'Open a recently used design'),
    ('StartBildschirm_PfadSpaltenTitel', 'Pfad', 'Path'),
    ('StartBildschirm_Titel', 'Willkommen bei NORROVIO', 'Welcome to NORROVIO'),
    ('StartBildschirm_WelcheAktionDurchfuehren', 'Was möchten Sie tun?', 'What would you like to do?'),
    ('SYSNumberFormatErr', 'Dezimaltrennzeichen und Tausendertrennzeichen dürfen nicht gleich sein.', 'The decimal separator and the thousands separator must differ.'),
    ('UngueltigeEMailAdresse', 'Die E-Mail-Adresse ist ungültig.', 'The e-mail address is invalid.');

