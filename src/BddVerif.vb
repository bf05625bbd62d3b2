' Checks an OLE DB database's tables against expected column sizes held in shared hashtables, and
' in repair mode creates missing tables, adds or resizes columns and resets invalid patient keys.
' CheckBDD is the entry point. It fills the expected schemas with InitDico and sets the shared
' GlobalConnexionString that every query helper uses. It then probes the file and connection,
' checks table presence, runs VerifTable for each table, and finally runs either key repair with
' an orphan-patient report or a null-key cleanup. Findings accumulate in the shared log string,
' and progress is shown on frmPreference's label and progress bar.
Imports System.Collections

Public Class BddVerif
    Shared GlobalConnexionString As String
    ''' <summary>
    ''' Each expected-schema hashtable maps a column name to a size string: "-1" for columns whose
    ''' MaxLength is -1 (non-text), "-2" for integer columns whose length is ignored, "536870910"
    ''' for memo columns, and any other number for a text length.
    ''' </summary>
    Shared Hash_PatientNew As New Hashtable
    Shared Hash_TypePaiement As New Hashtable
    Shared Hash_Origines As New Hashtable
    Shared Hash_ConsultationNew As New Hashtable
    Shared Hash_therapie As New Hashtable
    Shared Hash_settings As New Hashtable
    Shared Hash_diagnostic As New Hashtable
    ''' <summary>
    ''' Text report that VerifTable, Check_foreignKey and CheckPatientOrphelin append to; nothing in
    ''' this class clears it.
    ''' </summary>
    Public Shared log As String


    Private Shared MyDebugClass As Boolean = True

    ''' <summary>
    ''' Opens a new connection for each call and fills the result into a table named "velrinix". On
    ''' any exception it logs the query and returns the dataset as it stands, possibly with no
    ''' tables, so a caller that reads Tables(0) then throws unless it catches the error.
    ''' </summary>
    Private Shared Function SQL_response(ByVal requete As String) As DataSet
        Dim connect As New OleDb.OleDbConnection
        Dim myCommand As OleDb.OleDbCommand
        Dim myDataAdapter As New OleDb.OleDbDataAdapter
        Dim mydataset As New DataSet
        Try
            connect.ConnectionString = GlobalConnexionString
            connect.Open()
            myCommand = New OleDb.OleDbCommand(requete)
            myDataAdapter = New OleDb.OleDbDataAdapter(myCommand)
            myCommand.Connection = connect
            myDataAdapter.Fill(mydataset, "velrinix")
            connect.Close()
            Return mydataset
        Catch ex As Exception
            connect.Close()
            ClassVelriNix.log("Exception dans SQL_response in BddVerif.vb avec la requete : " + requete)
            Return mydataset
        End Try
    End Function

    ''' <summary>
    ''' Runs non-query statements (UPDATE, CREATE, ALTER) through DataAdapter.Fill, which executes
    ''' the command. Success means only that no exception was raised; a failure returns False
    ''' without logging.
    ''' </summary>
    Private Shared Function SQL_Action(ByVal requete As String) As Boolean
        Dim connect As New OleDb.OleDbConnection
        Dim myCommand As OleDb.OleDbCommand
        Dim myDataAdapter As New OleDb.OleDbDataAdapter
        Dim mydataset As New DataSet
        Try
            connect.ConnectionString = GlobalConnexionString
            connect.Open()
            myCommand = New OleDb.OleDbCommand(requete)
            myDataAdapter = New OleDb.OleDbDataAdapter(myCommand)
            myCommand.Connection = connect
            myDataAdapter.Fill(mydataset, "velrinix")
            connect.Close()
            Return True
        Catch ex As Exception
            connect.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Table and column names are concatenated into the SQL as given. For example,
    ''' Exists("diagnostic","idx",3) runs SELECT * from diagnostic WHERE idx = 3 and is True when at
    ''' least one row comes back. Any error shows a message box and yields False.
    ''' </summary>
    Public Shared Function Exists(ByVal table As String, ByVal champ As String, ByVal valeur As Integer) As Boolean
        Dim req As String
        Dim ds As DataSet

        req = "SELECT * from " + table + " WHERE " + champ + " = " + CStr(valeur)

        Try
            ds = SQL_response(req)
            If ds.Tables(0).Rows.Count <> 0 Then
                Exists = True
                Exit Function
            End If
            Exists = False
        Catch ex As Exception
            MsgBox(ex.Message)
            Exists = False
        End Try
    End Function

    ''' <summary>
    ''' The first idx rows of diagnostic and therapie serve as fallback values. Every PatientNew row
    ''' whose mydiag or therapie matches no idx is overwritten with that fallback and logged by Nom.
    ''' There are two Exists queries per patient.
    ''' </summary>
    Public Shared Function Check_foreignKey(ByVal cc As String) As Boolean
        Dim req As String
        Dim ds As DataSet
        Dim i As Integer
        Dim idx As Integer
        Dim idx_mydiag = 0
        Dim idx_therapie = 0

        req = "select * from PatientNew"

        log += " ===== Verfication et réparation des clés pseudo-étrangères therapie et mydiag ========="

        Try
            ' If either table has no rows, Rows(0) throws and the method returns False before any
            ' patient is touched.
            ds = SQL_response("SELECT * FROM diagnostic")
            idx_mydiag = ds.Tables(0).Rows(0).Item("idx")
            ds = SQL_response("SELECT * FROM therapie")
            idx_therapie = ds.Tables(0).Rows(0).Item("idx")
        Catch ex As Exception
            Return False
        End Try

        ds = SQL_response(req)

        frmPreference.Label_BddVerif.Text = "Vérification de la structure de la base de données"
        ' The bar maximum is the patient count and is incremented once per row, so it ends exactly
        ' full.
        frmPreference.ProgressBar_BddVerif.Maximum = ds.Tables(0).Rows.Count
        frmPreference.ProgressBar_BddVerif.Minimum = 0
        frmPreference.ProgressBar_BddVerif.Value = 0

        For i = 0 To ds.Tables(0).Rows.Count - 1
            frmPreference.ProgressBar_BddVerif.Value += 1

            Try
                ' A value that cannot be converted to Integer, such as DBNull, throws; the catch
                ' sets 99999, and the row is repaired only if no diagnostic row has that idx.
                idx = ds.Tables(0).Rows(i).Item("mydiag")
            Catch ex As Exception
                idx = "99999"
            End Try
            If Not Exists("diagnostic", "idx", idx) Then
                SQL_Action("UPDATE PatientNew SET mydiag=" + idx_mydiag.ToString + " WHERE PatientID=" & ds.Tables(0).Rows(i).Item("PatientID"))
                log += "Erreur mydiag sur le patient : " + ds.Tables(0).Rows(i).Item("Nom").ToString + " réparée." + vbCrLf
            End If

            Try
                idx = ds.Tables(0).Rows(i).Item("therapie")
            Catch ex As Exception
                idx = "99999"
            End Try
            If Not Exists("therapie", "idx", idx) Then
                SQL_Action("UPDATE PatientNew SET therapie=" + idx_therapie.ToString + " WHERE PatientID=" & ds.Tables(0).Rows(i).Item("PatientID"))
                log += "Erreur therapie sur le patient : " + ds.Tables(0).Rows(i).Item("Nom").ToString + " réparée." + vbCrLf
            End If

        Next

        frmPreference.Label_BddVerif.Text = ""

        Return True
    End Function

    ''' <summary>
    ''' Return codes: 3 when path retrieval fails, 4 when the file is missing, 6/7/8 for connection
    ''' errors, 5 when VerifTable throws, 1 for a missing table, a mismatch or a failed repair, and
    ''' 0 when everything matches. The results of the key and orphan checks do not change the code.
    ''' </summary>
    Public Shared Function CheckBDD(ByVal repair As Boolean) As Integer
        Dim connect As New OleDb.OleDbConnection
        Dim mydataadapter As New OleDb.OleDbDataAdapter
        Dim mydataset As New DataSet
        Dim a As Integer = 0
        Dim chemin_db As String = ""

        ' Must run before VerifTable, which compares against these hashtables;
        ' GlobalConnexionString must also be set before any query helper runs.
        InitDico()

        GlobalConnexionString = ClassVelriNix.GetStringConnexion()

        Try
            ' An exception from either statement gives code 3; chemin_db ends up as the decoded
            ' CheminAcces setting, which is the path tested and logged.
            chemin_db = GlobalConnexionString.Substring(45, GlobalConnexionString.Length - 45)
            chemin_db = enigma.Decoding(My.Settings.CheminAcces)
        Catch ex As Exception
            Return 3
        End Try

        If My.Computer.FileSystem.FileExists(chemin_db) <> True Then
            Return 4
        End If


        ' Opening and closing the connection only probes it. Errors are classified by searching
        ' the exception text for French provider messages: "Format de base de données" gives 6,
        ' "Pilote ISAM introuvable" gives 7, and anything else gives 8.
        Try
            connect.ConnectionString = GlobalConnexionString
            connect.Open()
            connect.Close()

        Catch ex As Exception
            If ex.ToString.Contains("Format de base de données") Then
                Return 6
            ElseIf ex.ToString.Contains("Pilote ISAM introuvable") Then
                Return 7
            Else
                Return 8
            End If
        End Try

        ' TableExist also reports an existing table with no rows as absent, so in check mode an
        ' empty settings table sets a to 1, and in repair mode a create is attempted.
        If repair Then
            If Not TableExist("therapie") Then CreateTableTherapie()
            If Not TableExist("diagnostic") Then CreateTablemydiag()
            If Not TableExist("settings") Then CreateTableSettings()
        Else
            If Not TableExist("therapie") Then
                a = 1
            End If
            If Not TableExist("diagnostic") Then
                a = 1
            End If
            If Not TableExist("settings") Then
                a = 1
            End If
        End If

        ' A missing table makes FillSchema throw inside VerifTable. That exception sets a to 5,
        ' overriding any earlier 1, and skips the tables that follow.
        Try
            If Not VerifTable("PatientNew", repair) Then a = 1
            If Not VerifTable("therapie", repair) Then a = 1
            If Not VerifTable("diagnostic", repair) Then a = 1
            If Not VerifTable("settings", repair) Then a = 1
            If Not VerifTable("TypePaiement", repair) Then a = 1
            If Not VerifTable("Origines", repair) Then a = 1
            If Not VerifTable("ConsultationNew", repair) Then a = 1
        Catch ex As Exception
            a = 5
        End Try

        ' Check mode still writes to the database: Check_coherence replaces NULL keys with 1.
        If repair Then
            Check_foreignKey("")
            CheckPatientOrphelin()
        Else
            Check_coherence()
        End If

        If a = 0 Then
            If repair Then
                ClassVelriNix.log("L'intégrité de la base de données client : " + chemin_db + " a été correctement restauré.")
            Else
                ClassVelriNix.log("L'intégrité de la base de données client : " + chemin_db + " est correcte.")
            End If
        Else
            ClassVelriNix.log("WARNING ! L'intégrité de la base de donnée n'a pas pu être vérifié. Erreur numéro " + a.ToString)
            If repair Then
                ClassVelriNix.log("WARNING ! ...et/ou la restauration a rencontré une erreure.")
            End If
        End If

        Return a

    End Function

    ''' <summary>
    ''' Reads the whole table. It returns False when the query fails, because SQL_response gives no
    ''' tables and Tables(0) throws into the catch, and also when the table has zero rows.
    ''' </summary>
    Private Shared Function TableExist(ByVal nom_table As String) As Boolean
        Dim req As String
        Dim ds As DataSet

        req = "SELECT * FROM " + nom_table

        ds = SQL_response(req)

        Try
            If ds.Tables(0).Rows.Count < 1 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sets NULL therapie and mydiag to 1, assuming idx 1 exists; no return value is assigned, so
    ''' the function returns False.
    ''' </summary>
    Public Shared Function Check_coherence() As Boolean
        SQL_Action("UPDATE PatientNew SET therapie=1 WHERE therapie IS NULL")
        SQL_Action("UPDATE PatientNew SET mydiag=1 WHERE mydiag IS NULL")
    End Function

    ''' <summary>
    ''' There is no Try here, so a failed query makes Tables(0) throw to the caller.
    ''' </summary>
    Private Shared Function isIDXexist(ByVal table As String, ByVal champ As String, ByVal index As Integer) As Boolean
        Dim ds As DataSet
        ds = SQL_response("SELECT " + champ + " From " + table + " WHERE idx=" + index.ToString + ";")
        If ds.Tables(0).Rows.Count = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only reports, without modifying data: each patient with zero consultations is written both
    ''' to ClassVelriNix.log and to the log string, with the name built as nom+' '+prenom. No return
    ''' value is assigned.
    ''' </summary>
    Public Shared Function CheckPatientOrphelin() As Boolean
        Dim ds As DataSet = SQL.connex("select patientID from patientNew")
        Dim patientid As Integer
        Dim patient As String

        ' The progress bar setup is outside the Try, so an empty or failed query result throws
        ' from here to the caller.
        frmPreference.ProgressBar_BddVerif.Maximum = ds.Tables(0).Rows.Count
        frmPreference.ProgressBar_BddVerif.Minimum = 0
        frmPreference.ProgressBar_BddVerif.Value = 0
        frmPreference.Label_BddVerif.Text = "Vérification des patients sans consultation"

        Try

            log += " ===== Verfie que chaque patient possède au moins une consultation ========="

            For Each dr As DataRow In ds.Tables(0).Rows
                frmPreference.ProgressBar_BddVerif.Value += 1
                patientid = dr.Item(0)
                If SQL.read("select count(*) from consultationnew where patientID=" & patientid) = 0 Then
                    patient = SQL.read("select nom+' '+prenom from patientnew where patientid=" & patientid)
                    ClassVelriNix.log("Le patient ID#" & patientid & " n'a pas de consultation !")
                    log += "Le patient " + patient + "(ID#" & patientid & ") n'a pas de consultation !" + vbCrLf
                End If
            Next
            log += "==== END. ===="
            frmPreference.Label_BddVerif.Text = ""
        Catch ex As Exception
            ClassVelriNix.log("[ChechPatientOrphelin] Erreur " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Stops at the first patient whose therapie or mydiag has no matching idx and returns False.
    ''' It returns True when all rows match or when there are no patients.
    ''' </summary>
    Public Shared Function Check_orphelin() As Boolean
        Dim i As Integer
        Dim ds As DataSet
        ds = SQL_response("SELECT therapie,mydiag FROM PatientNew")

        For i = 0 To ds.Tables(0).Rows.Count - 1
            If Not isIDXexist("therapie", "label_therapie", ds.Tables(0).Rows(i).Item(0)) Then
                Return False
            End If
            If Not isIDXexist("diagnostic", "label_mydiag", ds.Tables(0).Rows(i).Item(1)) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' The query result is discarded and no rows are inserted.
    ''' </summary>
    Public Shared Function CreateTableSettings() As Boolean
        ' Create Table "settings"
        Dim req As String
        Dim ds As DataSet

        req = "CREATE TABLE settings (nom_variable TEXT(30) NOT NULL, valeur TEXT(200) NOT NULL, commentaire memo, CONSTRAINT c3 PRIMARY KEY (nom_variable) )"
        ds = SQL_response(req)

    End Function

    ''' <summary>
    ''' Creates an autonumber idx and seeds a 'Non spécifié' row, so Check_foreignKey's first-row
    ''' fallback has a value to use.
    ''' </summary>
    Public Shared Function CreateTablemydiag() As Boolean
        SQL_Action("CREATE TABLE diagnostic (idx counter, label_mydiag TEXT(200) NOT NULL, CONSTRAINT c2 PRIMARY KEY (idx) )")
        SQL_Action("INSERT INTO diagnostic (label_mydiag) VALUES ('Non spécifié')")
    End Function

    ''' <summary>
    ''' Same pattern as for diagnostic: the seeded row provides the fallback therapie idx.
    ''' </summary>
    Public Shared Function CreateTableTherapie() As Boolean
        SQL_Action("CREATE TABLE therapie (idx counter, label_therapie TEXT(200) NOT NULL, CONSTRAINT c1 PRIMARY KEY (idx) )")
        SQL_Action("INSERT INTO therapie (label_therapie) VALUES ('Non spécifié')")
    End Function

    ''' <summary>
    ''' Loads only the column schema of the table, maps each column name to a size string, and then
    ''' makes two passes. The first finds expected columns that are missing and adds them in repair
    ''' mode. The second finds columns whose size differs and alters them in repair mode. Columns
    ''' that are not expected are only reported. The result is False if any mismatch is left
    ''' unrepaired or any repair fails.
    ''' </summary>
    Public Shared Function VerifTable(ByVal table As String, ByVal update As Boolean) As Boolean
        Dim connect As New OleDb.OleDbConnection
        Dim myCommand As OleDb.OleDbCommand
        Dim myDataAdapter As New OleDb.OleDbDataAdapter
        Dim mydataset As New DataSet
        Dim resultat As Boolean = True
        Dim Hash_CurrentTable As New Hashtable
        Dim Hash_OriginalTable As New Hashtable
        Dim matching_table As Boolean = True

        log += "================ TABLE : " + table + " ==============================" + vbCrLf

        Dim requete As String = "SELECT top 1 * FROM " + table
        Dim column As DataColumn
        Dim size As String

        ' An unknown table name returns False without opening a connection.
        Select Case table
            Case "PatientNew"
                Hash_OriginalTable = Hash_PatientNew
            Case "TypePaiement"
                Hash_OriginalTable = Hash_TypePaiement
            Case "Origines"
                Hash_OriginalTable = Hash_Origines
            Case "ConsultationNew"
                Hash_OriginalTable = Hash_ConsultationNew
            Case "therapie"
                Hash_OriginalTable = Hash_therapie
            Case "diagnostic"
                Hash_OriginalTable = Hash_diagnostic
            Case "settings"
                Hash_OriginalTable = Hash_settings
            Case Else
                log += "Cette table n'est pas une table standard. Erreur de programmation." + vbCrLf
                Return False
        End Select

        connect.ConnectionString = GlobalConnexionString
        ' Open is outside the Try, so a connection failure propagates to CheckBDD, which turns it
        ' into code 5.
        connect.Open()

        Try
            myCommand = New OleDb.OleDbCommand(requete)
            myDataAdapter = New OleDb.OleDbDataAdapter(myCommand)
            myCommand.Connection = connect
            ' FillSchema reads column definitions, including MaxLength, without loading rows.
            myDataAdapter.FillSchema(mydataset, SchemaType.Mapped, table)
        Finally
            connect.Close()
        End Try

        Try
            For Each column In mydataset.Tables(0).Columns
                Try
                    ' Item returns Nothing for a column that has no expected entry, so MaxLength
                    ' is used. An expected "-2" is stored as "-2" whatever the MaxLength. For
                    ' example, V3_dadage gives "-2", while a Nom column with MaxLength 40 gives
                    ' "40".
                    Dim taille = Hash_OriginalTable.Item(column.ColumnName)
                    If taille = "-2" Then
                        size = "-2"
                    Else
                        size = column.MaxLength.ToString
                    End If
                    ' Hashtable.Add throws if the key is already present, which the catch reports
                    ' and returns False for.
                    Hash_CurrentTable.Add(column.ColumnName, size)
                Catch ex As Exception
                    log += "La table contient 2 champs identiques. Erreur irrécupérable." + vbCrLf
                    Return False
                End Try
            Next

        Finally

        End Try

        ' Check each field of original table present in the current one
        For Each original As DictionaryEntry In Hash_OriginalTable
            If Not Hash_CurrentTable.ContainsKey(original.Key) Then
                log += "Erreur : le champs " + original.Key + " est manquant dans la table : " + table + vbCrLf
                If update Then
                    ' In repair mode, a failed ADD makes resultat False.
                    If Not updateBDD(table, original.Key, original.Value, True) Then resultat = False
                Else
                    resultat = False
                End If
            End If
        Next

        ' Check the field size of each item in current table 
        For Each current As DictionaryEntry In Hash_CurrentTable
            ' For an unexpected column the lookup is Nothing, which VB compares as "", so the
            ' column is reported as unused and does not affect resultat. Nom with "40" against
            ' "50" in repair mode becomes ALTER Column Nom char(50).
            If current.Value <> Hash_OriginalTable(current.Key) Then
                If Hash_OriginalTable(current.Key) = "" Then
                    log += "Le champ : " + current.Key + " n'est pas utilisé, supprimez-le." + vbCrLf
                Else
                    log += "Erreur de taille du champ sur le champ : " + current.Key + " qui devrait être : " + Hash_OriginalTable(current.Key) + " et qui est " + current.Value + vbCrLf
                    If update Then
                        If Not updateBDD(table, current.Key, Hash_OriginalTable(current.Key), False) Then resultat = False
                    Else
                        resultat = False
                    End If
                End If
            End If
        Next

        Return resultat
    End Function

    ''' <summary>
    ''' Maps the size code to an SQL type and runs the statement through SQL_Action. For example,
    ''' ("PatientNew","Nom",50,False) gives "ALTER TABLE PatientNew ALTER Column Nom char(50)". -2
    ''' gives INT, 536870910 gives Memo, and -1 returns False without running anything.
    ''' </summary>
    Private Shared Function updateBDD(ByVal table As String, ByVal champ As String, ByVal taille As Integer, ByVal create As Boolean) As Boolean
        Dim type_champ As String
        Dim cmd As String
        Dim type_cmd As String

        If create Then
            type_cmd = " ADD "
        Else
            type_cmd = " ALTER Column "
        End If

        Select Case taille
            Case -2
                type_champ = "INT"
            Case -1
                Return False
            Case 536870910
                type_champ = "Memo"
            Case Else
                type_champ = "char(" + taille.ToString + ")"

        End Select

        cmd = "ALTER TABLE " + table + type_cmd + champ + " " + type_champ

        Return SQL_Action(cmd)

    End Function

    ''' <summary>
    ''' Clearing first lets the method run again without Add throwing on duplicate keys.
    ''' </summary>
    Public Shared Sub InitDico()
        Hash_PatientNew.Clear()
        Hash_Origines.Clear()
        Hash_ConsultationNew.Clear()
        Hash_TypePaiement.Clear()
        Hash_diagnostic.Clear()
        Hash_settings.Clear()
        Hash_therapie.Clear()

        'PatientNew ( Table Patient )
        Hash_PatientNew.Add("PatientID", "-1")
        Hash_PatientNew.Add("Nom", "50")
        Hash_PatientNew.Add("Prenom", "50")
        Hash_PatientNew.Add("Sexe", "1")
        Hash_PatientNew.Add("DateNaiss", "-1")
        Hash_PatientNew.Add("TelFixe", "15")
        Hash_PatientNew.Add("TelPort", "15")
        Hash_PatientNew.Add("eMail", "50")
        Hash_PatientNew.Add("Adresse1", "50")
        Hash_PatientNew.Add("Adresse2", "50")
        Hash_PatientNew.Add("CodePost", "12")
        Hash_PatientNew.Add("Ville", "50")
        Hash_PatientNew.Add("MotifConsult", "536870910")
        Hash_PatientNew.Add("CodeOrigine", "2")
        Hash_PatientNew.Add("NomOrigine", "50")
        Hash_PatientNew.Add("Anamnese", "536870910")
        Hash_PatientNew.Add("DatePremConsult", "-1")
        Hash_PatientNew.Add("EtudeCas", "536870910")
        Hash_PatientNew.Add("Actif", "-1")
        Hash_PatientNew.Add("Dossier", "255")
        Hash_PatientNew.Add("MainDiag", "20")
        Hash_PatientNew.Add("SubDiag", "20")
        Hash_PatientNew.Add("personnalite", "50")
        Hash_PatientNew.Add("V3_dadname", "100")
        Hash_PatientNew.Add("V3_momname", "100")
        Hash_PatientNew.Add("V3_dadage", "-2")
        Hash_PatientNew.Add("V3_momage", "-2")
        Hash_PatientNew.Add("V3_parentadress", "200")
        Hash_PatientNew.Add("V3_tuteurname", "100")
        Hash_PatientNew.Add("V3_tuteurage", "-2")
        Hash_PatientNew.Add("V3_tuteurphone", "15")
        Hash_PatientNew.Add("V3_notes", "200")
        Hash_PatientNew.Add("V3_dadphone", "15")
        Hash_PatientNew.Add("V3_momphone", "15")
        Hash_PatientNew.Add("V3_traitement", "536870910")
        Hash_PatientNew.Add("V3_antecedent", "536870910")
        Hash_PatientNew.Add("V3_medical", "536870910")
        Hash_PatientNew.Add("V3_antepsy", "536870910")
        Hash_PatientNew.Add("V3_bilan", "536870910")
        Hash_PatientNew.Add("therapie", "-2")
        Hash_PatientNew.Add("mydiag", "-2")
        Hash_PatientNew.Add("V5_trigger", "536870910")
        Hash_PatientNew.Add("V5_maintien", "536870910")
        Hash_PatientNew.Add("V5_structure", "536870910")

        'TypePaiement
        Hash_TypePaiement.Add("TypePaie", "2")
        Hash_TypePaiement.Add("LibelleTypePaie", "50")

        'Origines
        Hash_Origines.Add("CodeOrigine", "2")
        Hash_Origines.Add("LibelleOrigine", "50")

        'ConsultationNew ( Table Consultation )
        Hash_ConsultationNew.Add("PatientID", "-1")
        Hash_ConsultationNew.Add("DateConsult", "-1")
        Hash_ConsultationNew.Add("Observations", "536870910")
        Hash_ConsultationNew.Add("ProchSceance", "536870910")
        Hash_ConsultationNew.Add("TypePaie", "2")
        Hash_ConsultationNew.Add("TarifConsult", "-2")
        Hash_ConsultationNew.Add("RemTarif", "200")
        Hash_ConsultationNew.Add("NumCheque", "-2")
        Hash_ConsultationNew.Add("CodeBanque", "50")
        Hash_ConsultationNew.Add("NumCompte", "12")
        Hash_ConsultationNew.Add("honoraires", "-2")
        Hash_ConsultationNew.Add("typeconsultation", "-2")

        'therapie
        Hash_therapie.Add("idx", "-1")
        Hash_therapie.Add("label_therapie", "200")
        Hash_therapie.Add("honoraires", "-2")

        'diagnostic
        Hash_diagnostic.Add("idx", "-1")
        Hash_diagnostic.Add("label_mydiag", "200")

        'settings
        Hash_settings.Add("nom_variable", "30")
        Hash_settings.Add("valeur", "200")
        Hash_settings.Add("commentaire", "536870910")

    End Sub

    ''' <summary>
    ''' A read-only check of ConsultationNew. Every test runs and logs its own problem before the
    ''' method returns, and any failed query or conversion returns False.
    ''' </summary>
    Public Shared Function version8() As Boolean
        Dim ret As Boolean = True

        Dim a As Integer = 0
        Dim b As Integer = 0
        Dim c As Integer = 0

        Try
            a = SQL.read("select count(*) from consultationnew where typeconsultation is null")
            b = SQL.read("select count(*) from consultationnew where honoraires is null")
            c = SQL.read("select count(*) from consultationnew where typeconsultation=0")

            If a > 0 Then
                ClassVelriNix.log("/ERR MAJ/ Il existe " & a.ToString & " champs <typeconsultation> vide !")
                ret = False
            End If

            If b > 0 Then
                ClassVelriNix.log("/ERR MAJ/ Il existe " & b.ToString & " champs <honoraires> vide !")
                ret = False
            End If

            If c > 0 Then
                ClassVelriNix.log("/ERR MAJ/ Il existe " & c.ToString & " champs <typeconsultation> = 0 !")
                ret = False
            End If

            If ClassVelriNix.StringToInteger(SQL.read("select sum(tarifconsult) from consultationnew where typepaie='NP'")) <> 0 Then
                ClassVelriNix.log("/ERR MAJ/ Il existe des consultations IMPAYEES non nulles !")
                ret = False
            End If

            ' An inner join drops consultations whose typepaie or typeconsultation has no match.
            ' For example, 120 consultations with 3 unmatched typeconsultation values give 117
            ' rows, which is a mismatch.
            Dim nb_consult As Integer = SQL.read("select count(*) from consultationnew")
            Dim ds As DataSet = SQL.connex("select c.dateconsult, label_therapie, c.honoraires, tarifconsult, LibelleTypePaie, tarifconsult-c.honoraires, CodeBanque from consultationnew as C, TypePaiement as T, therapie as H  " & _
              "where C.typepaie=T.typepaie and C.typeconsultation=h.idx order by c.dateconsult desc")

            If nb_consult <> ds.Tables(0).Rows.Count Then
                ClassVelriNix.log("/ERR MAJ/ Des erreurs existent dans la jointures consultationnew.typeconsultation = therapie.idx")
                ret = False
            End If

            Return ret
        Catch ex As Exception
            ClassVelriNix.log("/ERR MAJ/ version8 n'a pas pu vérifier l'état de la bdd à cause de : " & ex.Message)
            Return False
        End Try
    End Function
End Class
