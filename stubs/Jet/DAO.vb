' Stand-in for DAO (Data Access Objects, the Jet engine's COM library): OpenDatabase opens the SQLite practice file
' and checks its Jet password, Database.NewPassword changes the password kept in the file's table MSysPassword.
Imports Mono.Data.Sqlite
Imports Jet = System.Data.OleDb.Jet

Namespace Global.DAO

    Public Class DBEngine
        ' Connect is "MS Access;PWD=<password>". Options (exclusive) and ReadOnly are not needed over SQLite.
        Public Function OpenDatabase(Name As String, Options As Object, [ReadOnly] As Object, Connect As Object) As Database
            Dim c As String = CStr(Connect), i = c.IndexOf("PWD=", StringComparison.OrdinalIgnoreCase)
            Return New Database(Jet.OpenFile(Name, If(i < 0, "", c.Substring(i + 4))))
        End Function
    End Class

    Public Class DBEngineClass
        Inherits DBEngine
    End Class

    Public Class Database
        Private ReadOnly Cn As SqliteConnection

        Friend Sub New(cn As SqliteConnection)
            Me.Cn = cn
        End Sub

        Public Sub NewPassword(bstrOld As String, bstrNew As String)
            Jet.Scalar(Cn, "CREATE TABLE IF NOT EXISTS MSysPassword (pwd TEXT)")
            If Convert.ToString(Jet.Scalar(Cn, "SELECT pwd FROM MSysPassword")) <> bstrOld Then Throw New Exception("Mot de passe non valide.")
            Jet.Scalar(Cn, "DELETE FROM MSysPassword")
            Jet.Scalar(Cn, "INSERT INTO MSysPassword (pwd) VALUES (?)", bstrNew)
        End Sub

        Public Sub Close()
            Cn.Dispose()
        End Sub
    End Class

End Namespace
