' Defines the database update step for version 1.01, which creates the empty Getriebe_Benutzer
' table for user-defined gearboxes. The constructor hands the version number and the data factory
' to the NORROVIOCustomerDBUpdate base class. Update is a protected override, so code outside the
' class cannot call it directly; it runs through the base class. Its whole job is to send one
' CREATE TABLE statement through the inherited DataFactory member.
Imports NORROVIO.DBUpdate.Base

Namespace DBUpdate
    ''' <summary>
    ''' Creates the empty table for user-defined gearboxes. No rows are copied into it.
    ''' </summary>
    Public Class Update_1_01_GetriebeBenutzerAnlegen
        Inherits NORROVIOCustomerDBUpdate

        ''' <summary>
        ''' The dataFactory argument is only passed on to the base class; Update later reaches the
        ''' database through the inherited DataFactory member rather than through a field of its
        ''' own.
        ''' </summary>
        Public Sub New(ByVal dataFactory As Nova.Utility.DataFactory)
            ' The literal 1.01 is the version this step stands for and matches the 1_01 in the
            ' class name; a new step needs its own distinct number passed here in the same way.
            MyBase.New(1.01, dataFactory)
        End Sub

        ''' <summary>
        ''' Runs one DDL statement and nothing else, with no inserts and no try/catch, so any error
        ''' from the database leaves this method unhandled and goes back to the caller.
        ''' </summary>
        Protected Overrides Sub Update()
            Dim sql As String
            ' CREATE TABLE throws if Getriebe_Benutzer already exists. The step relies on the
            ' version check so that it runs only once per database. Produktschluessel is the
            ' primary key, so each product key can appear only once. The column names and types
            ' here are what later code reading this table has to match.
            sql = "CREATE TABLE Getriebe_Benutzer (
                            Produktschluessel VARCHAR(30) PRIMARY KEY,
                            Serie VARCHAR(10),
                            Baugroesse LONG,
                            Uebersetzung DOUBLE,
                            OP_Ver VARCHAR(1),
                            OP_S VARCHAR(1),
                            OP_Obf VARCHAR(1),
                            OP_AbW VARCHAR(1),
                            OP_AbF VARCHAR(1),
                            OP_AntrSys VARCHAR(1),
                            OP_Spa VARCHAR(1),
                            OP_An VARCHAR(1),
                            AnzStufen LONG,
                            ST_MW VARCHAR(5),
                            D30 LONG,
                            Kennung VARCHAR(1),
                            i_antrieb SHORT,
                            i_winkel SHORT,
                            i_abtrieb SHORT,
                            Serie_Festigkeit VARCHAR(10),
                            Serie_Lagerung VARCHAR(10),
                            Serie_Planet VARCHAR(10),
                            Baugroesse_Planet LONG,
                            Typ_Stufen LONG,
                            OP_An_Text VARCHAR(50),
                            Vorzugsgetriebe BIT,
                            J1 DOUBLE,
                            T2N DOUBLE,
                            T2max DOUBLE,
                            T2Not DOUBLE,
                            n1max DOUBLE,
                            n1_50_T2N DOUBLE,
                            n1_100_T2N DOUBLE,
                            Verdrehspiel DOUBLE,
                            Masse DOUBLE,
                            cT2 DOUBLE,
                            Wirkungsgrad DOUBLE,
                            Frmax_Ab DOUBLE,
                            Famax_Ab DOUBLE,
                            anbau_wellend_min DOUBLE,
                            anbau_wellend_max DOUBLE,
                            anbau_zentrierd_min DOUBLE,
                            anbau_zentrierd_max DOUBLE,
                            anbau_minlaenge DOUBLE,
                            anbau_biege DOUBLE,
                            d_motor_st LONG,
                            breite_huelse LONG,
                            Grafikname VARCHAR(50),
                            Schutzart VARCHAR(10),
                            Faktor_e DOUBLE,
                            T1_leer DOUBLE,
                            Kippsteifigkeit DOUBLE,
                            n1_Grenz_Dicht DOUBLE,
                            Status_CAD BIT,
                            an_zd DOUBLE,
                            an_re DOUBLE,
                            an_lges DOUBLE,
                            an_zl DOUBLE,
                            an_db DOUBLE,
                            an_st_wl DOUBLE,
                            Geraeusch VARCHAR(50),
                            Preis LONG
                        )"
            ' Runs the statement as a non-query, and the result of NonQuery is ignored. Success is
            ' shown only by the absence of an exception.
            DataFactory.Executer(sql).NonQuery()
        End Sub
    End Class
End Namespace
