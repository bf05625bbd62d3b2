' Loads a results XML file into an XmlDataDocument whose DataSet layout comes from an XSD beside
' the executable, then decides which questionnaire scorings to run. Main builds the two paths and
' hands them to Run. Run reads the schema through ParseSchema before loading the XML, then passes
' the filled DataSet to TestScoring. TestScoring checks the first column of every row in every
' table, raises one Boolean field per recognised ID, and then calls the matching cotations routine
' once per raised flag. The two Display routines only write the DataSet to the console.
#Region "imports"
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data
Imports System.IO
Imports System.Xml
Imports Microsoft.VisualBasic


#End Region
''' <summary>
''' Holds one flag per questionnaire. Flags begin False, and in this class only TestScoring sets
''' them, always to True, so they collect every ID seen by the instance. Main builds a fresh
''' instance for each run, so each load starts with every flag False.
''' </summary>
Public Class LoadDataSetXMLDataSample

#Region "variable d'état sur les bilans"
    Private Q_DomaineInquietude As Boolean = False
    Private Q_pennSate As Boolean = False
    Private Q_sensations As Boolean = False
    Private Q_attitudes As Boolean = False
    Private Q_eysenck As Boolean = False
    Private Q_sqp As Boolean = False
    Private Q_fusionpenseeaction As Boolean = False
    Private Q_inventairecroyances As Boolean = False
    Private Q_intoleranceincertitude As Boolean = False
    Private Q_pourquoisinquieter As Boolean = False
    Private Q_evitementcognitif As Boolean = False
    Private Q_attitudefaceaurprobleme As Boolean = False
    Private Q_croyancesrelieesalasante As Boolean = False
    Private Q_pourquoisinquieterfacesante As Boolean = False
    Private Q_echellebeck As Boolean = False
    Private Q_stylepersonnel As Boolean = False
    Private Q_echelleR As Boolean = False
    Private Q_echellestandardspersonnels As Boolean = False
    Private Q_alexithymie As Boolean = False
    Private Q_bvaq As Boolean = False
    Private Q_impulsivite As Boolean = False
    Private Q_bis10 As Boolean = False
    Private Q_estimedesoisociale As Boolean = False
    Private Q_ipah As Boolean = False
    Private Q_youngs1 As Boolean = False
    Private Q_pbq As Boolean = False
    Private Q_anorexie As Boolean = False
    Private Q_alcoolisme As Boolean = False
    Private Q_Boulimie As Boolean = False
    Private Q_penseeautomatique As Boolean = False
    Private Q_phobiesociale As Boolean = False
    Private Q_padoue As Boolean = False
    Private Q_SCL90R As Boolean = False
    Private Q_rathus As Boolean = False
    Private Q_PSS As Boolean = False
    Private Q_H As Boolean = False
    Private Q_MSP25 As Boolean = False
    Private Q_SCID As Boolean = False
    Private Q_EAT As Boolean = False
    Private Q_STAI_YA As Boolean = False
    Private Q_STAI_YB As Boolean = False
    Private Q_QD2A As Boolean = False

#End Region

    ' This is the name and location of the schema this code uses.  Change 
    ' these to load a different schema.
    Private Const myLoadSchema As String = "results.xsd"

    ' This member of the class creates the XmlDataDocument. 
    Shared myXmlDataDocument As XmlDataDocument

    ''' <summary>
    ''' Entry point that builds its own argument array, so no command line is read.
    ''' </summary>
    Public Shared Sub Main()
        ' Run expects the XML path at index 0 and the schema path at index 1. The schema ships
        ' beside the program.
        Dim targs As String() = {ClassVelriNix.MyDocumentFolderResultXML, IO.Path.Combine(Application.StartupPath, myLoadSchema)}
        Dim mysample As New LoadDataSetXMLDataSample
        mysample.Run(targs)
    End Sub 'Main

    Sub New()
    End Sub

    Public Sub Run(args As String())
        ' The shared document is replaced on every call, so all instances see the most recent
        ' load. The report is cleared first, so a failed load leaves no earlier login's blocks.
        cotations.cotation = ""
        ' Everything sits inside one Try, including the reads of args(1) and args(0). A missing
        ' argument, an unreadable schema, malformed XML or a scoring error all end in the log
        ' line, and Run returns normally. The schema is read into the DataSet before Load so that
        ' the tables the XML fills already exist.
        Try
            ' Create a new XmlDataDocument.
            myXmlDataDocument = New XmlDataDocument()
            ' Load the schema.
            ParseSchema(args(1))

            ' Then load the XML.
            myXmlDataDocument.Load(args(0))

            ' Scoring works on the DataSet rather than the XML nodes, so only data the schema
            ' mapped into tables is seen.
            TestScoring(myXmlDataDocument.DataSet)
        Catch e As Exception
            ' Exception.ToString includes the stack trace and inner exceptions, so a failure
            ' rethrown by ParseSchema is logged with its origin.
            ClassVelriNix.log("Exception: " + e.ToString())
        End Try
    End Sub

    ' Create and load the Schema into the XmlDataDocument's DataSet
    Sub ParseSchema(ByVal schema As String)
        ' A schema error is written to the console and then passed on to Run, which stops before
        ' loading the XML.
        Dim fs As StreamReader = Nothing
        Try
            ' A missing or unreadable path throws here, before fs is assigned, so the Finally
            ' guard sees Nothing and skips Close.
            fs = New StreamReader(schema)
            ' Creates the tables and columns that the later Load fills in the same DataSet.
            myXmlDataDocument.DataSet.ReadXmlSchema(fs)
        Catch e As Exception
            Console.WriteLine("Exception: " + e.ToString())
            ' A bare Throw rethrows the same exception with its original stack.
            Throw
        Finally
            'Added a finally block to make sure we close the Filestream
            If fs IsNot Nothing Then
                ' Closing in Finally releases the file handle whether the schema read succeeded or
                ' failed.
                fs.Close()
            End If
        End Try
    End Sub

    ' Display the Table, Column, and Data structure of each Table
    ' in the DataSet.
    Private Sub DisplayTableStructure()
        ' Reads the shared document, so it only has tables to show after Run has loaded a schema.
        Dim Table As Integer
        ' Display the Table, Column, and Data structure of each Table
        ' in the DataSet.
        For Table = 0 To myXmlDataDocument.DataSet.Tables.Count - 1

            Console.WriteLine()
            Console.WriteLine("TableName='" & _
            myXmlDataDocument.DataSet.Tables(Table).TableName & "'.")

            ' Each table then lists every column on a tab-indented line as its name and CLR type;
            ' a string column, for example, prints type = System.String.
            Console.WriteLine("Nombre de colonnes=" & myXmlDataDocument.DataSet.Tables(Table).Columns.Count.ToString())
            Dim Col As Integer
            For Col = 0 To myXmlDataDocument.DataSet.Tables(Table).Columns.Count - 1
                Console.WriteLine( _
                "" & vbTab & "ColumnName='" & myXmlDataDocument.DataSet.Tables(Table).Columns(Col).ColumnName.ToString() & "', type = " & myXmlDataDocument.DataSet.Tables(Table).Columns(Col).DataType.ToString())
            Next
        Next
    End Sub 'DisplayTableStructure


    ''' <summary>
    ''' Works in two passes. First it matches every row of every table on its first column against
    ''' the questionnaire IDs. Then, for each flag that was raised, it calls the matching scoring
    ''' routine with the whole DataSet.
    ''' </summary>
    Private Sub TestScoring(ByVal ScoreSet As DataSet)
        Dim patient As DataTable
        Dim question As DataRow

        For Each patient In ScoreSet.Tables
            For Each question In patient.Rows
                ' A row whose first value matches no Case is ignored, and repeated IDs just set
                ' the same flag again. For example, rows holding "45" in two tables both set
                ' Q_SCL90R, yet ID45_scl90R below runs only once.
                Select Case question(0)

                    Case "7"
                        Q_DomaineInquietude = True
                    Case "9"
                        Q_sensations = True
                    Case "10"
                        Q_attitudes = True
                    Case "11"
                        Q_eysenck = True
                    Case "12"
                        Q_sqp = True
                    Case "13"
                        Q_fusionpenseeaction = True
                    Case "15"
                        Q_intoleranceincertitude = True
                    Case "16"
                        Q_pourquoisinquieter = True
                    Case "26"
                        Q_alexithymie = True
                    Case "27"
                        Q_bvaq = True
                    Case "30"
                        Q_estimedesoisociale = True
                    Case "36"
                        Q_alcoolisme = True
                    Case "37"
                        Q_anorexie = True
                    Case "40"
                        Q_Boulimie = True
                    Case "42"
                        Q_phobiesociale = True
                    Case "43"
                        Q_padoue = True
                    Case "44"
                        Q_H = True
                    Case "45"
                        Q_SCL90R = True
                    Case "46"
                        Q_rathus = True
                    Case "47"
                        Q_MSP25 = True
                    Case "48"
                        Q_PSS = True
                    Case "49"
                        Q_SCID = True
                    Case "50"
                        Q_EAT = True
                    Case "51"
                        Q_STAI_YA = True
                    Case "52"
                        Q_STAI_YB = True
                    Case "53"
                        Q_QD2A = True
                End Select
            Next
        Next
        ' Cleared here as well, so the scoring calls below start from an empty report even when
        ' TestScoring is reached without Run's earlier reset.
        cotations.cotation = ""
        ' Each routine gets the whole DataSet rather than only the rows that carried its ID.
        If Q_DomaineInquietude = True Then
            cotations.ID7_Domaine_inquietude(ScoreSet)
        End If
        If Q_sensations = True Then
            cotations.ID9_Q_des_sensations(ScoreSet)
        End If
        If Q_attitudes = True Then
            cotations.ID10_Questionnaires_des_attitudes(ScoreSet)
        End If
        If Q_eysenck = True Then
            cotations.ID11_Eysenck(ScoreSet)
        End If
        If Q_sqp = True Then
            cotations.sqp(ScoreSet)
        End If
        If Q_fusionpenseeaction = True Then
            cotations.ID13_E_fusion_pensee_action(ScoreSet)
        End If
        If Q_intoleranceincertitude = True Then
            cotations.ID15_Q_intolerence_incertitudes(ScoreSet)
        End If
        If Q_pourquoisinquieter = True Then
            cotations.ID16_Pourquoi_inquiete(ScoreSet)
        End If
        If Q_alexithymie = True Then
            cotations.ID26_alexithymie(ScoreSet)
        End If
        If Q_bvaq = True Then
            cotations.ID27_BVAQ(ScoreSet)
        End If
        If Q_estimedesoisociale = True Then
            cotations.ID30_Inventaire_estime_de_soi_sociale(ScoreSet)
        End If
        If Q_alcoolisme = True Then
            cotations.ID36_Prise_de_boisson(ScoreSet)
        End If
        If Q_anorexie = True Then
            cotations.ID37_autoevaluation_anorexie(ScoreSet)
        End If
        If Q_Boulimie = True Then
            cotations.ID40_TCA(ScoreSet)
        End If
        If Q_phobiesociale = True Then
            cotations.ID42_E_anxiete_sociale_liebowitz(ScoreSet)
        End If
        If Q_padoue = True Then
            cotations.ID43_padoue(ScoreSet)
        End If
        If Q_SCL90R = True Then
            cotations.ID45_scl90R(ScoreSet)
        End If
        If Q_rathus = True Then
            cotations.ID46_rathus(ScoreSet)
        End If
        ' Calls follow this fixed order rather than ID order: 45, 46 and 48 run before 44, and 47
        ' runs after it.
        If Q_PSS = True Then
            cotations.ID48_pss(ScoreSet)
        End If
        If Q_H = True Then
            cotations.ID44_h(ScoreSet)
        End If
        If Q_MSP25 = True Then
            cotations.ID47_MSP25(ScoreSet)
        End If
        If Q_SCID = True Then
            cotations.ID49_SCID_II(ScoreSet)
        End If
        If Q_EAT = True Then
            cotations.ID50_EAT(ScoreSet)
        End If
        If Q_STAI_YA = True Then
            cotations.ID51_STAI_YA(ScoreSet)
        End If
        If Q_STAI_YB = True Then
            cotations.ID52_STAI_YB(ScoreSet)
        End If

        If Q_QD2A = True Then
            cotations.ID53_QD2A(ScoreSet)
        End If
    End Sub
    ''' <summary>
    ''' Prints each table as a header of column names, then its row count, then one line per data
    ''' row.
    ''' </summary>
    Private Sub DisplayTables(ByVal myDataset As DataSet)
        Dim Table As DataTable
        Dim Col As DataColumn
        Dim Row As DataRow
        Dim ItemArray As Object
        ' Display all Data in the Tables of the DataSet.
        For Each Table In myDataset.Tables
            For Each Col In Table.Columns
                Console.Write("{0,-22}", Col.ColumnName.ToString())
            Next
            Console.WriteLine()
            Console.WriteLine( _
            "Nombre de lignes = {0}", Table.Rows.Count.ToString())
            Console.WriteLine("Lignes ...")
            For Each Row In Table.Rows
                For Each ItemArray In Row.ItemArray
                    ' {0,-22} left-aligns and pads each cell to 22 characters but never truncates
                    ' it, so a longer value pushes later cells to the right. A DBNull cell prints
                    ' as an empty string.
                    Console.Write("{0,-22}", ItemArray.ToString())
                Next
                Console.WriteLine()
            Next
            Console.WriteLine()
        Next
    End Sub 'DisplayTables
End Class
