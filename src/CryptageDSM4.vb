Imports System.Data.OleDb
Imports System.Data
Imports System.Security.Cryptography
Public Class CryptageDSM4

    ''' <summary>
    ''' ConnectionDSM4 does not read this field: it builds its own connection string to data.vca in
    ''' the startup folder, not Cabinet.mdb.
    ''' </summary>
    Public Shared DefaultStringConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\Cabinet.mdb" & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    Public Shared DefaultPass As String = ""
    Private Shared cleCryptage As String = "YOUR_ENCRYPTION_KEY"

    ' ------------------------------------------------------------------------------------------------------------------------------------
    ' --------------- Décrypter des champs dans une requete -----------------------------------------------------------------------------
    ' ------------------------------------------------------------------------------------------------------------------------------------
    'Decrypter un sql TEXT
    Public Shared Function SQL_Decrypt(ByVal sql As String) As DataSet
        ' Only the first table of the result is scanned. Each listed column, whether bare or
        ' prefixed with its table name, is decrypted in place, and all other columns are left as
        ' read. If the query fails, ConnectionDSM4 returns a DataSet with no tables, so Tables(0)
        ' throws here and the error lands in the Catch below.
        Try
            Dim DTS_DIAG As DataSet = ConnectionDSM4(sql)
            For i As Integer = 0 To DTS_DIAG.Tables(0).Columns.Count - 1

                Dim col_name As String = DTS_DIAG.Tables(0).Columns(i).ColumnName
                Select Case col_name
                    Case "Nom_Noeud"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Nom_Noeud")
                    Case "Notes"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Notes")
                    Case "Descriptif"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Descriptif")
                    Case "Diagnostic"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Diagnostic")
                    Case "Tbl_Diagnostics.Diagnostic"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Tbl_Diagnostics.Diagnostic")
                    Case "Tbl_Diagnostics.Notes"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Tbl_Diagnostics.Notes")
                    Case "Tbl_Diagnostics.Descriptif"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Tbl_Diagnostics.Descriptif")
                    Case "Tbl_Noeuds.Nom_Noeud"
                        DTS_DIAG = Decrypt_Champs(DTS_DIAG, "Tbl_Noeuds.Nom_Noeud")
                End Select
            Next
            Return DTS_DIAG
        Catch ex As Exception
            ' The error is logged and not rethrown, so the caller gets no exception from this
            ' path.
            ClassVelriNix.log("Erreur lors de l'ouverture du manuel de diagnostic " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Replaces the value in the named column of every row of the first table with what
    ''' enigma.Decoding returns. It changes the DataSet in place and hands back the same instance. A
    ''' DBNull cell reaches Decoding as an empty string because of ToString, and a table with no
    ''' rows is returned untouched.
    ''' </summary>
    Private Shared Function Decrypt_Champs(ByVal DTS As DataSet, champs As String) As DataSet
        For ii As Integer = 0 To DTS.Tables(0).Rows.Count - 1
            DTS.Tables(0).Rows(ii).Item(champs) = enigma.Decoding(DTS.Tables(0).Rows(ii).Item(champs).ToString())
            ' Writes the decoded value back as its String form.
            DTS.Tables(0).Rows(ii).Item(champs) = DTS.Tables(0).Rows(ii).Item(champs).ToString()
        Next
        Return DTS
    End Function

    'requete
    Public Shared Function ConnectionDSM4(ByVal strRequete As String) As DataSet

        Dim strOleDbConnex As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        Dim strPath As String = Application.StartupPath & "\data.vca"
        Dim strPassword As String = ";Persist Security Info=True;Jet OLEDB:Database Password='YOUR_DB_PASSWORD'"
        Dim stConnexionFinal As String = strOleDbConnex & strPath & strPassword

        Try
            ' Using closes and disposes the connection even when Return leaves the block early or
            ' Fill throws.
            Using MyConnex As New OleDbConnection
                Dim MyCommand As New OleDbCommand(strRequete, MyConnex)
                Dim MyDataAdapter As New OleDbDataAdapter(MyCommand)

                MyConnex.ConnectionString = stConnexionFinal
                MyCommand.Connection = MyConnex

                MyConnex.Open()

                Dim MyDataSet As New DataSet
                ' Fill puts the first result set into Tables(0), the only table SQL_Decrypt reads.
                MyDataAdapter.Fill(MyDataSet)

                MyConnex.Close()

                Return MyDataSet
            End Using

        Catch ex As Exception
            ' On any failure the user sees the message and gets an empty DataSet instead of an
            ' exception.
            langue.message("Le base de données diagnostiques n'a pas pu être ouverte : " & ex.Message, MsgBoxStyle.Critical)
            Return New DataSet
        End Try
    End Function
End Class
