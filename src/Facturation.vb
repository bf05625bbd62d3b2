Imports Microsoft.Office.Interop.Word

Public Class Facturation

    ''' <summary>
    ''' Reads one client row through SQL_client and expects six columns in order: last name, first
    ''' name, two address lines, postcode and town, as selected by MakeFacture. It fills the Word
    ''' template's bookmarks, builds the invoice table from SQL_consultations and saves the
    ''' document. Any exception lands in the Catch, including an empty client result, where Rows(0)
    ''' fails. The result is True only after the save succeeds.
    ''' </summary>
    Public Shared Function editeFacture(SQL_consultations As String, SQL_client As String, noFacture As String) As Boolean

        Dim test_client As Data.DataSet
        Dim wrd As New ClassWord
        Dim cheminModeleDocument = settings.GetDocumentFileNameModel("facture")

        Try
            test_client = SQL.connex(SQL_client)
            Dim nom_prenom As String = test_client.Tables(0).Rows(0)(0) + " " + test_client.Tables(0).Rows(0)(1)
            Dim optional_client As String = test_client.Tables(0).Rows(0)(2) + Chr(13) + test_client.Tables(0).Rows(0)(3) + Chr(13) + test_client.Tables(0).Rows(0)(4) + " " + test_client.Tables(0).Rows(0)(5)

            ' wrd keeps the opened template as its current document, so this call must come before
            ' every bookmark, table and save call below.
            wrd.OuvrirFichier(cheminModeleDocument)
            wrd.AtteindreSignet("date", Now.ToShortDateString)
            wrd.AtteindreSignet("nofacture", noFacture)
            wrd.AtteindreSignet("client", nom_prenom + Chr(13) + optional_client)
            wrd.AtteindreSignet("nom_client", nom_prenom)

            wrd.AtteindreSignet("nom_cabinet_entete", settings.GetValue_settings("nom_cabinet"))
            wrd.AtteindreSignet("nom_cabinet_pieddepage", settings.GetValue_settings("nom_cabinet") + " - " + settings.GetValue_settings("titre_cabinet"))

            wrd.AtteindreSignet("nom_cabinet", settings.GetValue_settings("nom_cabinet"))
            wrd.AtteindreSignet("ordre", settings.GetValue_settings("nom_cabinet"))
            wrd.AtteindreSignet("titre_cabinet", settings.GetValue_settings("titre_cabinet"))
            wrd.AtteindreSignet("adresse_cabinet", settings.GetValue_settings("adresse_cabinet"))
            wrd.AtteindreSignet("tel_cabinet", settings.GetValue_settings("tel_cabinet"))
            wrd.AtteindreSignet("email_cabinet", settings.GetValue_settings("email_cabinet"))
            wrd.AtteindreSignet("adeli", settings.GetValue_settings("adeli"))
            wrd.AtteindreSignet("siren", settings.GetValue_settings("siren"))
            wrd.AtteindreSignet("site_cabinet", settings.GetValue_settings("site_cabinet"))

            ' test_client is reused for the consultation rows. CréerTableauFacture receives the
            ' whole DataSet, with the columns DateConsult, TarifConsult, TypePaie, CodeBanque and
            ' honoraires when called from MakeFacture.
            test_client = SQL.connex(SQL_consultations)
            Console.WriteLine(SQL_consultations)
            wrd.CréerTableauFacture("tableau", test_client)

            Dim cheminDocument = enigma.Decoding(My.Settings.CheminAcces)
            ' Drops the last four characters of the decoded path, such as a dot and a three-letter
            ' extension. "C:\data\cab.xyz" becomes "C:\data\cab", so the folder below is
            ' "C:\data\cab_dossiers\@Facturation\".
            cheminDocument = cheminDocument.Substring(0, cheminDocument.Length - 4)
            Dim dossierdestination = IO.Path.Combine(cheminDocument + "_dossiers", "@Facturation") + IO.Path.DirectorySeparatorChar

            ' CreateDirectory also creates any missing parent folders, so the first invoice
            ' creates both "_dossiers" and "@Facturation".
            If Not IO.Directory.Exists(dossierdestination) Then
                IO.Directory.CreateDirectory(dossierdestination)
            End If

            ' The file name is "Facture#" + number + "_" + "NOM Prenom", for example
            ' "Facture#0042_NOM Prenom". The extension is left to Sauver.
            wrd.Sauver(dossierdestination + "Facture#" + noFacture + "_" + nom_prenom)
            ' A failure to open the folder window is ignored, so a saved invoice still returns
            ' True.
            Try : Process.Start(dossierdestination) : Catch : End Try

            Return True
        Catch ex As Exception

            ' Shows the full exception text. MakeFacture then skips storing the invoice number.
            langue.message(ex.ToString(), MsgBoxStyle.Critical)

            Return False
        End Try
    End Function

    'Class client :
    'Nom 
    'prenom
    'adresse1
    'addresse2
    'codepos
    'ville
    Public Shared Function MakeFacture(idPatient As Integer) As Boolean
        Dim SQL_Client, SQL_consultation As String
        Dim condition_date As String = ""
        Dim condition_x_last_facture As String = ""

        If DialogFacture.RadioDate.Checked = True Then
            ' Builds an Access date literal #year/month/day# without zero padding. Together with
            ' the next line it limits the rows to the inclusive range between the two pickers.
            condition_date = " and (DateConsult between #" + DialogFacture.DateTimePicker1.Value.Year.ToString() +
                                                    "/" + DialogFacture.DateTimePicker1.Value.Month.ToString() +
                                                    "/" + DialogFacture.DateTimePicker1.Value.Day.ToString()
            condition_date += "# and #" + DialogFacture.DateTimePicker2.Value.Year.ToString() +
                                                    "/" + DialogFacture.DateTimePicker2.Value.Month.ToString() +
                                                    "/" + DialogFacture.DateTimePicker2.Value.Day.ToString() + "# ) "
        End If

        If DialogFacture.RadioNFacture.Checked = True Then
            Try
                Dim value = DialogFacture.LastSeance.Text
                ' CInt turns "5" into " TOP 5 " and keeps the five most recent rows, because of
                ' the DESC ordering. Text that CInt rejects falls to the Catch, and then no limit
                ' applies.
                value = CInt(value).ToString()
                condition_x_last_facture = " TOP " + value + " "
            Catch ex As Exception
                condition_x_last_facture = " "
            End Try
        End If

        ' "All" adds no condition. Both fragments stay empty and every consultation of the patient
        ' not marked 'NO' is selected.
        If DialogFacture.RadioAll.Checked = True Then
        End If

        SQL_consultation = "SELECT " + condition_x_last_facture + " DateConsult, TarifConsult, TypePaie, CodeBanque, honoraires FROM ConsultationNew" +
            " WHERE PatientID=" & idPatient & " " + condition_date + " and typePaie<>'NO' ORDER BY DateConsult DESC"

        SQL_Client = "select Nom, Prenom, Adresse1, Adresse2, CodePost, Ville FROM PatientNew where PatientID=" + idPatient.ToString()

        Dim test As Data.DataSet
        ' This run only checks for rows and keeps them for setFacture. editeFacture runs the same
        ' SQL again to build the table.
        test = SQL.connex(SQL_consultation)

        If test.Tables(0).Rows.Count = 0 Then
            MsgBox("Il n'y a pas de factures à éditer pour ce patient sur la période sélectionnée.", vbExclamation, "Facturation")
            Return False
        End If

        ' The masked text is both the printed number and the stored "NoFacture" setting.
        ' setFacture takes an Integer, so the text is converted implicitly for that call.
        If editeFacture(SQL_consultation, SQL_Client, DialogFacture.MaskedTextBox1.Text()) Then
            settings.SetValue_settings("NoFacture", DialogFacture.MaskedTextBox1.Text(), "")
            ' A failed stamping is only logged. The invoice file already exists, so the result
            ' stays True.
            If setFacture(idPatient, DialogFacture.MaskedTextBox1.Text(), test.Tables(0)) = False Then
                Console.WriteLine("Le numéro de facture n'a pas pu être enregistré, consultation.vb l.2847")
            End If
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes the invoice number on each invoiced consultation (the rows of seances, by their date).
    ''' </summary>
    Public Shared Function setFacture(patientid As Integer, noFacture As Integer, seances As DataTable) As Boolean
        ' An empty table gives False with no update. Each update result is combined with And, so
        ' one failure makes the result False while the remaining rows are still updated. Rows are
        ' matched by patient and exact DateConsult.
        setFacture = seances.Rows.Count > 0
        For Each seance As DataRow In seances.Rows
            setFacture = Consultations.Executer("update ConsultationNew set NumCompte=? where patientID=? and DateConsult=?", noFacture, patientid, seance("DateConsult")) And setFacture
        Next
    End Function

    Public Shared Function getwhen(patientid As Integer) As String
        Try
            Dim datenow As Date
            ' Any failure, such as a patient with no consultation, returns "". Otherwise the
            ' result is a condition like "DateConsult=#year-month-day#" with unpadded month and
            ' day.
            datenow = SQL.read("Select top 1 DateConsult From ConsultationNew where PatientID=" + patientid.ToString() + " Order by dateconsult desc")
            Return "DateConsult=#" & datenow.Year & "-" & datenow.Month & "-" & datenow.Day & "#"
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
