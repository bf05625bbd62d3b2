' Holds the preferences form's fields, its constructor and its disposal, including the two halves
' of a Jet OLE DB connection string and one DAO engine for the whole class.
Imports Microsoft.Win32
Imports DAO
Partial Public Class frmPreference
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Dim cle As String = ClassVelriNix.CleCryptage
    ''' <summary>
    ''' Ends at Data Source= and MaChaine ends at the password key, so a database path and a
    ''' password fill the gaps.
    ''' </summary>
    Dim MaProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Dim MaChaine As String = ";Persist Security Info=True;Jet OLEDB:Database Password="
    Dim connexion As Boolean = False
    Dim Erreur_GestionMotCles As Boolean = False
    Dim Display_Erreur_GestionMotCles As Boolean = True
    ''' <summary>
    ''' Shared, so every form instance uses this one DAO engine.
    ''' </summary>
    Private Shared DBEngine As DAO.DBEngine = New DAO.DBEngineClass()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form1 remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
