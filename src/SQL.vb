Imports System.Data.OleDb
Imports JRO

Public Class SQL
    ''' <summary>
    ''' Builds up messages from CompactBDD and Maintenance so they can be read after a maintenance
    ''' run.
    ''' </summary>
    Public Shared log As String
    ''' <summary>
    ''' Must be set before any query method runs, because every method in this class opens its
    ''' connection with this string.
    ''' </summary>
    Public Shared STRING_CONNEXION As String

    ''' <summary>
    ''' Fills the DataSet under the caller's table name and closes the connection on both paths. On
    ''' any error it logs the query with the message and returns the DataSet, which may then have no
    ''' tables, so callers must check Tables.Count.
    ''' </summary>
    Public Shared Function read_dts(sql As String, Tablename As String) As DataSet
        Dim cnx As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim adp As New OleDbDataAdapter
        Dim dst As New DataSet
        Try
            cnx.ConnectionString = STRING_CONNEXION
            cnx.Open()
            cmd = New OleDb.OleDbCommand(sql)
            adp = New OleDb.OleDbDataAdapter(cmd)
            cmd.Connection = cnx
            adp.Fill(dst, Tablename)
            cnx.Close()
            Return dst
        Catch ex As Exception
            cnx.Close()
            ClassVelriNix.log("Erreur de requete :" & sql & vbCrLf & ex.Message)
            Return dst
        End Try
    End Function


    ''' <summary>
    ''' Same flow as read_dts, but the result table is always named "velrinix".
    ''' </summary>
    Public Shared Function connex(sql As String) As DataSet
        Dim cnx As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim adp As New OleDbDataAdapter
        Dim dst As New DataSet
        Try
            cnx.ConnectionString = STRING_CONNEXION
            cnx.Open()
            cmd = New OleDb.OleDbCommand(sql)
            adp = New OleDb.OleDbDataAdapter(cmd)
            cmd.Connection = cnx
            adp.Fill(dst, "velrinix")
            cnx.Close()
            Return dst
        Catch ex As Exception
            cnx.Close()
            ClassVelriNix.log("Erreur de requete :" & sql & vbCrLf & ex.Message)
            Return dst
        End Try
    End Function

    ''' <summary>
    ''' Runs the statement through a data adapter Fill and reports only success or failure. True
    ''' means no exception was raised, not that any row changed.
    ''' </summary>
    Public Shared Function connex_Action(sql As String) As Boolean
        Dim cnx As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim adp As New OleDbDataAdapter
        Dim dst As New DataSet
        Try
            cnx.ConnectionString = STRING_CONNEXION
            cnx.Open()
            cmd = New OleDb.OleDbCommand(sql)
            adp = New OleDb.OleDbDataAdapter(cmd)
            cmd.Connection = cnx
            adp.Fill(dst, "velrinix")
            cnx.Close()
            Return True
        Catch ex As Exception
            cnx.Close()
            ClassVelriNix.log("[UPDATE SQL] Erreur Requete :" & sql & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives the first column of the first row as a string. Any failure gives "0": no table because
    ''' connex logged an error, no rows, or a DBNull value such as SUM over no rows.
    ''' </summary>
    Public Shared Function read(requete As String) As String
        Try
            Dim ds As DataSet
            ds = connex(requete)
            read = ds.Tables(0).Rows(0)(0)
        Catch ex As Exception
            read = "0"
        End Try
    End Function

    Public Shared Function Maintenance() As Boolean
        Try
            ' The database path comes from a setting passed through enigma.Decoding, and the
            ' method gives False if that file does not exist.
            Dim filePath As String = enigma.Decoding(My.Settings.CheminAcces)
            Dim cheminBDD As String = filePath
            If Not My.Computer.FileSystem.FileExists(filePath) Then
                Return False
            End If
            Dim nameFile As String
            nameFile = IO.Path.GetFileName(filePath)
            filePath = filePath.Substring(0, filePath.Length - nameFile.Length)
            ' Drops the last four characters, so the file is taken to end in ".mdb". For example,
            ' C:\data\base.mdb gives folder C:\data\ and the temp file C:\data\base_zip.mdb.
            nameFile = nameFile.Substring(0, nameFile.Length - 4) ' ".mdb"
            Dim cheminBDDM As String = filePath & nameFile & "_zip.mdb"

            ' A temp file left from an earlier run is removed so the compaction writes to a fresh
            ' file.
            If My.Computer.FileSystem.FileExists(cheminBDDM) Then
                My.Computer.FileSystem.DeleteFile(cheminBDDM)
            End If
            CompactBDD(cheminBDDM)
            ' Vérification de la taille du fichier 
            Dim finfoM As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(cheminBDDM)
            Dim finfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(cheminBDD)
            ClassVelriNix.log("[Maintenance] Taille du fichier original " & finfo.Length & " Vs après compression : " & finfoM.Length)

            ' The original is deleted only after both sizes have been read. The compacted copy is
            ' then renamed to the original file name.
            My.Computer.FileSystem.DeleteFile(cheminBDD)
            My.Computer.FileSystem.RenameFile(cheminBDDM, nameFile & ".mdb")
            Return True
        Catch ex As Exception
            log = log & vbCrLf & vbCrLf & "Maintenance de la base de données : Echec." & vbCrLf & ex.Message
            ClassVelriNix.log("[Maintenance] Erreur : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Compacts the database named by the current connection string into namefile. log is reset at
    ''' the start, and on failure it is replaced by the error text, not added to.
    ''' </summary>
    Public Shared Function CompactBDD(namefile As String) As Boolean
        log = "Début de l'opération de compactage" & vbCrLf
        Try
            Dim cnx As String = STRING_CONNEXION
            Dim engine As New JRO.JetEngine
            engine.CompactDatabase(cnx, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & namefile & ";Jet OLEDB:Engine Type=5")
        Catch ex As Exception
            log = vbCrLf & "Maintenance de la base de données : JET ENGINE Echec." & vbCrLf & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' where is appended straight after the id. The result is the sum of tarifconsult minus
    ''' honoraires over the patient's consultations. For example, rows (50,30) and (40,40) give 20;
    ''' no rows give "0", which converts to 0.
    ''' </summary>
    Public Shared Function balance(patientid As Integer, Optional where As String = "and 1") As Integer
        Dim solde As Integer = read("select sum(tarifconsult-honoraires) from consultationnew where patientid=" & patientid.ToString & where)
        Return solde
    End Function

    ''' <summary>
    ''' Sets the patient active, then passes "nom_prenom" to the archive extraction. If the name
    ''' lookup fails, read gives "0" and that text is passed instead.
    ''' </summary>
    Public Shared Function active(id As Integer) As Boolean
        Dim sql As String = "UPDATE PatientNew set Actif=true WHERE PatientID=" & id.ToString
        connex_Action(sql)
        Dim nompatient As String = read("select nom+'_'+prenom from patientNew where PatientID=" & id.ToString)
        zip.ExtractDocumentPatientFromZip(nompatient)
    End Function

    ''' <summary>
    ''' Mirror of active: it clears the flag and then adds the patient's documents to the archive.
    ''' </summary>
    Public Shared Function inactive(id As Integer) As Boolean
        Dim sql As String = "UPDATE PatientNew set Actif=false WHERE PatientID=" & id.ToString
        connex_Action(sql)
        Dim nompatient As String = read("select nom+'_'+prenom from patientNew where PatientID=" & id.ToString)
        zip.AddDocumentPatientToZip(nompatient)
    End Function

End Class
