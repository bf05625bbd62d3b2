' Prints a session note for one patient as RTF, and lets the user choose and save which sections
' it includes. On load, the checkboxes and session count are read back from the settings store,
' and Btn_Appliquer writes them there under the same keys. Btn_Print calls
' Impression_Note_de_Seance. That method reads the patient row for PatientID and concatenates one
' RTF document. It calls DiagnosticListe for each diagnosis code and GetTexteAimprimer for the
' recent consultations. It then hands the document to PrintRTF, and the form closes after the
' print dialog.
Imports System.Data.OleDb
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System

Public NotInheritable Class PrintBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so one value serves every instance of the form; each patient query in this class
    ''' filters on it, and callers must set it before printing.
    ''' </summary>
    Public Shared PatientID As Integer
    ''' <summary>
    ''' Holds the consultation RTF group built by GetTexteAimprimer. It keeps its value between
    ''' prints on the same form instance and starts as Nothing, which concatenates as an empty
    ''' string.
    ''' </summary>
    Dim TexteAimprimer As String


    Private Sub PrintBox_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The first setting that fails to read or convert jumps to the empty Catch, so every
        ' control after it keeps its designer default.
        Try
            chk_anamnese.Checked = settings.GetValue_settings("impression_anamnese")
            chk_diachronie.Checked = settings.GetValue_settings("impression_diachronie")
            chk_demande.Checked = settings.GetValue_settings("impression_demande")
            chk_synchronie.Checked = CBool(settings.GetValue_settings("impression_synchronie"))
            Chk_bilan.Checked = CBool(settings.GetValue_settings("impression_bilan"))
            MaskedTextBoxNseances.Text = settings.GetValue_settings("impression_NombreSeance")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Appliquer_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Appliquer.Click
        ' Keys must match those read in PrintBox_Load, or the saved choices will not come back on
        ' the next load.
        settings.SetValue_settings("impression_anamnese", chk_anamnese.Checked, "")
        settings.SetValue_settings("impression_diachronie", chk_diachronie.Checked, "")
        settings.SetValue_settings("impression_demande", chk_demande.Checked, "")
        settings.SetValue_settings("impression_synchronie", chk_synchronie.Checked, "")
        settings.SetValue_settings("impression_bilan", Chk_bilan.Checked, "")
        settings.SetValue_settings("impression_NombreSeance", MaskedTextBoxNseances.Text, "")
    End Sub

    Private Sub Impression_Note_de_Seance()

        Dim TEXTE As String
        Dim SQL As String
        Dim ds As DataSet
        Dim AGE As Integer
        Dim CECI_EST_UNE_NOTE_DE_SEANCE As Boolean = False

        ' The rest of the method reads Rows(0) directly, so a PatientID with no matching row
        ' throws instead of printing.
        SQL = "select * from PatientNew where PatientID=" & PatientID.ToString & ";"
        ds = Global.VelriNix.SQL.connex(SQL)

        Dim ds2 As DataSet = Global.VelriNix.SQL.connex("select * From ConsultationNew WHERE PatientID=" & PatientID.ToString & ";")

        AGE = ClassVelriNix.calcul_age(ds.Tables(0).Rows(0).Item("DateNaiss"))

        ' Day and month are not zero-padded, so single digits print as one character.
        Dim DATEIMPRESSION As String = DateAndTime.Day(Now).ToString & "/" & Month(Now).ToString & "/" & Year(Now).ToString

        ' The header declares code page 1252, which is why accented letters below are written as
        ' escapes such as \'e9.
        TEXTE = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fswiss\fcharset0 Arial;}{\f1\fswiss\fprq2\fcharset0 Calibri;}}" & "\viewkind4\uc1\pard\f0\fs20\par" & "\pard\sa200\sl276\slmult1\qc\f1\fs24 " & "NOTE DE SEANCE DE "
        ' ToString(0) indexes the string, so only the first character of Nom is printed before the
        ' full Prenom.
        TEXTE += ds.Tables(0).Rows(0).Item("Nom").ToString(0) & " " & ds.Tables(0).Rows(0).Item("Prenom")
        TEXTE += " \i\fs18 " & "(g\'e9n\'e9r\'e9 le " & DATEIMPRESSION & " par velrinix)\i0\fs24 \fs22\line "
        ' Keeps the first 10 characters of the date's string form, so that string must be at least
        ' 10 characters long.
        TEXTE += " Premi\'e8re consultation\~: " & ds.Tables(0).Rows(0).Item("DatePremConsult").ToString.Substring(0, 10) & " \endash " & " ag\'e9(e) aujourd\rquote hui de " & AGE & " ans \endash " & " \par\pard\sa200\sl276\slmult1"

        If chk_demande.Checked = True Then
            TEXTE += "\b Motif de la premi\'e8re consultation\b0\~: " & ds.Tables(0).Rows(0).Item("MotifConsult").ToString & "\par"
        End If

        Dim Keywords As String = ds.Tables(0).Rows(0).Item("V3_notes").ToString
        If Keywords.Trim <> "" Then TEXTE += "\b Keywords \b0\~: " & Keywords & "\par"


        '==== diagnostic ====
        TEXTE += "\b Diagnostic\b0\~: "


        Dim DIAG1 As String = DiagnosticListe(ds.Tables(0).Rows(0).Item("MainDiag").ToString)
        Dim DIAG2 As String = DiagnosticListe(ds.Tables(0).Rows(0).Item("SubDiag").ToString)
        Dim DIAGP As String = DiagnosticListe(ds.Tables(0).Rows(0).Item("personnalite").ToString)

        ' The message appears only when all three codes fail to parse; a code that parses but is
        ' not found gives "Non disponible", which is printed as a diagnosis.
        If DIAG1 = DIAG2 And DIAG2 = DIAGP And DIAGP = "Non coté" Then
            TEXTE += "Vous n'avez pas fait de diagnostic pour ce patient"
        Else
            TEXTE += "Diagnostic principal : " & DIAG1 & ", comorbidité : " & DIAG2 & ". Personnalité / Autre : " & DIAGP
        End If

        TEXTE += "\par"

        If chk_diachronie.Checked = True Then
            Dim PRIMU As String = ds.Tables(0).Rows(0).Item("V3_traitement").ToString
            Dim ANTEC As String = ds.Tables(0).Rows(0).Item("V3_antecedent").ToString
            Dim TRAIT As String = ds.Tables(0).Rows(0).Item("V3_medical").ToString
            Dim ANTEP As String = ds.Tables(0).Rows(0).Item("V3_antepsy").ToString
            Dim MAINT As String = ds.Tables(0).Rows(0).Item("V5_maintien").ToString
            Dim TRIGG As String = ds.Tables(0).Rows(0).Item("V5_trigger").ToString
            Dim STRUC As String = ds.Tables(0).Rows(0).Item("V5_structure").ToString

            TEXTE += "\viewkind4\uc1\pard\f0\fs20\b Analyse fonctionnelle diachronique : \b0\par "
            TEXTE += "\b Motivation : \b0" & PRIMU & " | "
            TEXTE += "\b Maladie physique : \b0" & ANTEC & " | "
            TEXTE += "\b Traitement précédent : \b0" & TRAIT & " | "
            TEXTE += "\b Eléments Précipitants le trouble : \b0" & ANTEP & " | "
            TEXTE += "\b Eléments Déclencheurs initiaux invoqués : \b0" & TRIGG & " | "
            TEXTE += "\b Facteurs de maintien : \b0" & MAINT & " | "
            TEXTE += "\b Eléments structurels : \b0" & STRUC & " | "
            TEXTE += "\par\par"
        End If

        If chk_anamnese.Checked = True Then
            ' Anamnese text of 300 characters or fewer is left out without any notice; EtudeCas
            ' and V3_bilan below use the same limit.
            If ds.Tables(0).Rows(0).Item("Anamnese").ToString.Length > 300 Then
                TEXTE += ds.Tables(0).Rows(0).Item("Anamnese").ToString & "\par"
            End If
        End If

        If chk_synchronie.Checked = True Then
            ' The heading is written even when the EtudeCas text is too short to be included.
            TEXTE += "--- Analyse fonctionnelle Synchronique --- \par"
            If ds.Tables(0).Rows(0).Item("EtudeCas").ToString.Length > 300 Then
                TEXTE += ds.Tables(0).Rows(0).Item("EtudeCas").ToString & "\par"
            End If
        End If

        If Chk_bilan.Checked = True Then
            If ds.Tables(0).Rows(0).Item("V3_bilan").ToString.Length > 300 Then
                TEXTE += ds.Tables(0).Rows(0).Item("V3_bilan").ToString & "\par"
            End If
        End If

        ' An empty session count skips the query, so TexteAimprimer keeps whatever an earlier
        ' print on this form left in it.
        If MaskedTextBoxNseances.Text <> "" Then
            GetTexteAimprimer()
        End If

        TEXTE += TexteAimprimer
        ' Closes the outer RTF group opened by the header, after the nested consultation group.
        TEXTE &= "}"

        Me.PrintRTF.Rtf = TEXTE

        ' The form closes after the dialog whether or not the user confirmed printing.
        PrintDialog1.Document = PrintRTF.PrintDocument
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintRTF.SelPrint()
        End If
        Me.Close()

    End Sub


    ''' <summary>
    ''' Turns a stored diagnosis key into "(code) label" by looking it up in Tbl_Diagnostics through
    ''' CryptageDSM4.SQL_Decrypt. An unparseable key returns "Non coté", and any lookup failure,
    ''' including no matching row, returns "Non disponible".
    ''' </summary>
    Private Function DiagnosticListe(ByVal code As String) As String

        Dim tmpTable As New DataTable
        Dim SQL As String
        Dim ds As New DataSet
        Dim X As Integer = 0
        Dim FinalText As String

        code = code.Trim
        Try
            ' CInt throws on an empty or non-numeric code, which is how an uncoded field is
            ' detected.
            X = CInt(code)
        Catch ex As Exception
            FinalText = "Non coté"
            Return FinalText
        End Try

        Try
            SQL = "SELECT Tbl_Diagnostics.Code_DSM4, Tbl_Diagnostics.Diagnostic FROM Tbl_Diagnostics WHERE Tbl_Diagnostics.Cle_Code=" & X
            ds = CryptageDSM4.SQL_Decrypt(SQL)
            tmpTable = ds.Tables(0)
            FinalText = "(" & tmpTable.Rows(0)(0).ToString & ") " & tmpTable.Rows(0)(1).ToString
        Catch ex As Exception
            FinalText = "Non disponible"
        End Try

        Return FinalText

    End Function


    ''' <summary>
    ''' Builds a nested RTF group, with its own font and colour tables, from the patient's
    ''' consultations, newest first, and stores it in TexteAimprimer. The session count in
    ''' MaskedTextBoxNseances limits how many rows are included.
    ''' </summary>
    Private Sub GetTexteAimprimer()

        Dim MyRow As DataRow

        Dim nbrows As Integer

        Dim SQL As String
        Dim ds As DataSet
        Dim TMPtable As DataTable
        Dim DateConsult As DateTime
        Dim Observations As String
        Dim ProchSceance As String
        Dim RemTarif As String

        Dim MyString As String
        Dim Tarif0 As String = " "

        MyString = ""

        ' A count of zero or less leaves TexteAimprimer untouched.
        If CShort(MaskedTextBoxNseances.Text) > 0 Then 'si au moins une consultation à imprimer

            MyString &= _
                                 "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}"
            MyString &= _
                             "{\colortbl;\red0\green0\blue0;" &
                             "\red255\green255\blue255;" & _
                             "\red0\green255\blue0;" & _
                             "\red0\green0\blue255;}"

            ' Descending date order puts the most recent consultation at X = 0, so the cut-off
            ' below keeps the newest sessions.
            SQL = "SELECT DateConsult,Observations, ProchSceance, RemTarif, TypePaie FROM ConsultationNew where PatientID=" & PatientID.ToString & " order by DateConsult desc;"
            ds = Global.VelriNix.SQL.connex(SQL)
            TMPtable = ds.Tables(0)
            nbrows = TMPtable.Rows.Count

            If nbrows <> 0 Then
                Dim X As Integer = 0

                For Each MyRow In TMPtable.Rows
                    ' Rows are read by the counter X, which tracks the position of the For Each
                    ' loop.
                    DateConsult = TMPtable.Rows(X)(0)
                    Observations = TMPtable.Rows(X)(1).ToString
                    ' A consultation with empty observations adds nothing but still uses up one
                    ' slot of the requested count.
                    If Observations.Length = 0 Then

                    Else
                        ' The paragraph and highlight setup is written only when row 0 has
                        ' observations; later entries start with a bold paragraph break instead.
                        If X = 0 Then
                            MyString &= "\viewkind4\uc1\pard\cf1\highlight2\lang1036\b\f0\fs20 "
                        Else
                            MyString &= "\b\par "
                        End If




                        ' ChrW(160) keeps the weekday, day and month together on one line; nommois
                        ' is indexed from zero, hence Month - 1.
                        MyString &= "Séance du " & langue.journee(DateConsult.DayOfWeek) & ChrW(160) & DateConsult.Day.ToString & ChrW(160) & langue.nommois(DateConsult.Month - 1) & " " & DateConsult.Year.ToString & "\par"
                        MyString &= "\b0 " & Observations

                        Dim TypePaie As String = TMPtable.Rows(X)(4).ToString
                        ProchSceance = TMPtable.Rows(X)(2).ToString
                        RemTarif = TMPtable.Rows(X)(3).ToString
                    End If
                    ' The snapshot is taken only while X is below the count. With 3 requested and
                    ' 5 rows, the value saved after X = 2 is kept, and rows 3 and 4 are appended
                    ' to MyString but never stored. The added "}" closes the nested group.
                    If X < CShort(MaskedTextBoxNseances.Text) Then
                        TexteAimprimer = MyString & "}"
                    End If

                    X += 1
                Next
            End If
        End If

    End Sub


    Private Sub Btn_Print_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Print.Click
        Impression_Note_de_Seance()
    End Sub

    Private Sub Btn_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub
End Class
