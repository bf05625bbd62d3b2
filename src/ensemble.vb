' Declares the form-level state of a Windows Forms class (query text, datasets, tables, flags,
' per-category counters and month names), with a constructor that only builds the designer
' controls.
Option Explicit On

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports VelriNix.utilitaire_NET


Partial Public Class ensemble
    Dim sql1 As String
    Dim dts As DataSet
    Dim dts_Filtre As DataSet
    Dim Sql_Filtre As String = ""
    Dim critere_de_choix As String = " Les criteres de choix de cette selection sont : "
    Dim stat_gauss As Boolean = True
    ''' <summary>
    ''' Each variable here has its own As clause, so the initializer belongs to rapport_Y alone and
    ''' rapport_X keeps the Integer default of 0.
    ''' </summary>
    Dim rapport_X As Integer, rapport_Y As Integer = 5
    Dim date_depard, date_fin As Date
    Dim dtt As New DataTable
    Dim dtsLivre As New DataTable
    Dim LivreDeCompte As Boolean = False
    Dim LoadedLivreCompte As Boolean = False
    Dim bilanCA As Boolean = False
    Dim lastWhere As String
    'variable pour stocker les resultats d'un nb de patients par categorie
    Dim total, totalCH, totalES, totalNP, totalCB, totalAU, totalPP, totalVB, totalCPAM, totalFisc As Integer
    Dim es_comptable As Integer
    Dim NomPrenomID As New DataTable
    Dim Patient_caisse As New ArrayList
    Dim isDataSourceConnected As Boolean = False

    ''' <summary>
    ''' The array is zero-based, so month number m maps to mois(m - 1): 3 gives "mars" and 12 gives
    ''' "décembre".
    ''' </summary>
    Dim mois As String() = {"janvier", "février", "mars", "avril", "mai", "juin", "juillet", "aout", "septembre", "octobre", "novembre", "décembre"}
    Dim Typedevue_grah As String = "sum(tarifconsult)"
    Private listkeyword As New List(Of String)

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
