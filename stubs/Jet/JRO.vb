' Stand-in for JRO (Jet and Replication Objects): CompactDatabase writes a compacted copy of the SQLite practice
' file (VACUUM INTO), password table included, to the Data Source of the destination connection string.
Imports System.Data.OleDb

Namespace Global.JRO

    Public Class JetEngine
        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim dst = Jet.FilePath(Jet.Part(Destconnection, "Data Source"))
            If IO.File.Exists(dst) Then Throw New Exception("La base de données '" & dst & "' existe déjà.")
            Dim src As New OleDbConnection With {.ConnectionString = SourceConnection}
            src.Open()
            Try
                Jet.Scalar(src.Cn, "VACUUM INTO ?", dst)
            Finally
                src.Close()
            End Try
        End Sub
    End Class

End Namespace
