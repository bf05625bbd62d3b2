' Keeps the Outlook contacts folder in step with the patient table: active patients are added to
' it or have their contact fields updated, and inactive patients are removed from it. Synchro and
' SupprimeInactifs read rows through SQL.connex and call ActiveOutlook first, so that
' ActiveExplorer is available before FindContact and the Items.Find searches use it. Names are
' matched by an Outlook filter string in which apostrophes are replaced with spaces, and new
' contacts are saved with the same replacement so later searches find them. senMailviaOutlook
' separately opens a prefilled draft email for the user to send.
Imports Microsoft.Office.Interop


Public Class ContactOutlook

    ''' <summary>
    ''' Creates and saves one new contact. The phone arguments are stored crosswise: MobileClear
    ''' goes to the home number, Mobile goes to the mobile number and HomeTel goes to the business
    ''' number, matching the fields Synchro compares for existing contacts. The category, company
    ''' and job title are fixed for every contact created here.
    ''' </summary>
    Public Shared Sub CreContact(prenom As String, nom As String, mail As String, HomeTel As String, Mobile As String, MobileClear As String, adresse As String, ville As String, cp As String)
        Try

            Dim oApp As New Outlook.Application
            Dim oItem As Outlook.ContactItem = oApp.CreateItem(Outlook.OlItemType.olContactItem)
            With oItem
                .FirstName = prenom
                .LastName = nom
                .Email1Address = mail
                .HomeTelephoneNumber = MobileClear
                .MobileTelephoneNumber = Mobile
                .BusinessTelephoneNumber = HomeTel

                .HomeAddressStreet = adresse
                .HomeAddressCity = ville
                .HomeAddressPostalCode = cp
                .Categories = "VelriNix"
                .CompanyName = "Cabinet"
                .JobTitle = "Patient"


                .Save()
            End With
        Catch ex As Exception
            ' Any failure is reported here and not rethrown, so a failed creation does not stop
            ' the Synchro loop.
            MsgBox("La synchronisation de " + nom + " " + prenom + " a échoué. Exception  " + ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True when a contact with exactly this first and last name exists. It relies on
    ''' ActiveExplorer being non-null, which is why both callers in this class run ActiveOutlook
    ''' beforehand.
    ''' </summary>
    Private Shared Function FindContact(ByVal firstName As String, ByVal lastName As String) As Boolean

        Dim oApp As New Outlook.Application
        Dim oFolder As Outlook.MAPIFolder = oApp.ActiveExplorer.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
        Dim oItems As Outlook.Items = oFolder.Items
        Try
            ' Single quotes delimit the values in the filter, so each apostrophe in a name is
            ' replaced with a space before it is inserted into the filter.
            Dim oItem As Outlook.ContactItem = oItems.Find(System.String.Format("[FirstName]='{0}' and [LastName]='{1}'", firstName.Replace("'", " "), lastName.Replace("'", " ")))
            If (oItem IsNot Nothing) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' After this message the function ends without a Return, so it yields False, the
            ' default Boolean value.
            MsgBox("Problème synchronisation : " + firstName + " " + lastName + ". Exception : " + ex.Message)
        End Try
    End Function


    Public Shared Sub Synchro()

        Dim req As String
        Dim ds As New DataSet

        ' Prefix from the settings, added to each non-empty mobile number before it is stored in
        ' the contact's mobile field.
        Dim appelMasque As String = My.Settings.appelmasque

        'récupération des patients actifs
        req = "SELECT Prenom, Nom, TelFixe, TelPort, eMail, Adresse1, Adresse2, CodePost, Ville FROM PatientNew WHERE ((PatientNew.[Actif])=On)"
        ds = SQL.connex(req)

        Dim firstName As String
        Dim lastName As String
        Dim mail As String
        Dim HomeTel As String
        Dim Mobile As String
        Dim MobileClear As String
        Dim adresse As String
        Dim adresse1 As String
        Dim adresse2 As String
        Dim ville As String
        Dim cp As String

        Dim oApp As New Outlook.Application
        ActiveOutlook()

        Try
            Dim oFolder As Outlook.MAPIFolder = oApp.ActiveExplorer.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            Dim oItems As Outlook.Items = oFolder.Items
            Dim oItem As Outlook.ContactItem
            ' One pass per active patient. Each existing contact is updated field by field, and
            ' Save runs only after a field has actually changed.
            For k As Integer = 0 To ds.Tables(0).Rows.Count - 1
                'récupération des infos du patient k
                firstName = ds.Tables(0).Rows(k)("Prenom").ToString
                lastName = ds.Tables(0).Rows(k)("Nom").ToString
                mail = ds.Tables(0).Rows(k)("eMail").ToString
                HomeTel = ds.Tables(0).Rows(k)("TelFixe").ToString
                ' Example: with prefix P and TelPort "0612", Mobile is P + "0612". An empty
                ' TelPort stays empty, so no contact gets a prefix with no number after it.
                Mobile = If(ds.Tables(0).Rows(k)("TelPort").ToString = "", "", appelMasque + ds.Tables(0).Rows(k)("TelPort").ToString)
                MobileClear = ds.Tables(0).Rows(k)("TelPort").ToString
                adresse1 = ds.Tables(0).Rows(k)("Adresse1").ToString
                adresse2 = ds.Tables(0).Rows(k)("Adresse2").ToString
                ' Joins the two address lines with ", " only when both are filled. Example: "12
                ' rue A" and "Bât B" give "12 rue A, Bât B", while "12 rue A" and "" give "12 rue
                ' A".
                If adresse1 = "" Or adresse2 = "" Then
                    adresse = adresse1 + adresse2
                Else
                    adresse = adresse1 + ", " + adresse2
                End If

                ville = ds.Tables(0).Rows(k)("Ville").ToString
                cp = ds.Tables(0).Rows(k)("CodePost").ToString

                If FindContact(firstName, lastName) = True Then  'si contact trouvé
                    ' FindContact returns only a Boolean, so the same filter is run again here to
                    ' get the item itself.
                    oItem = oItems.Find(String.Format("[FirstName]='{0}' and [LastName]='{1}'", firstName.Replace("'", " "), lastName.Replace("'", " ")))

                    ' In Visual Basic, comparing a string to Nothing with = or <> treats "" as
                    ' equal to Nothing. An empty Outlook field is therefore filled only when the
                    ' database value is non-empty.
                    If oItem.Email1Address = Nothing Then
                        If mail <> Nothing Then
                            oItem.Email1Address = mail
                            oItem.Save()
                        End If
                    Else


                        If oItem.Email1Address <> mail Then
                            oItem.Email1Address = mail
                            oItem.Save()
                        End If

                    End If

                    If oItem.BusinessTelephoneNumber = Nothing Then
                        If HomeTel <> Nothing Then
                            oItem.BusinessTelephoneNumber = HomeTel
                            oItem.Save()
                        End If
                    Else
                        ' Only the digits are compared, so a number stored with different spacing
                        ' or punctuation is not rewritten. Example: "01 23.45" and "012345" both
                        ' filter to "012345". The else branch ensures FiltreChiffres receives a
                        ' non-empty value.
                        Dim phone = FiltreChiffres(oItem.BusinessTelephoneNumber)
                        If phone <> FiltreChiffres(HomeTel) Then
                            oItem.BusinessTelephoneNumber = HomeTel
                            oItem.Save()
                        End If
                    End If

                    If oItem.HomeTelephoneNumber = Nothing Then
                        If MobileClear <> Nothing Then
                            oItem.HomeTelephoneNumber = MobileClear
                            oItem.Save()
                        End If
                    Else

                        Dim phone = FiltreChiffres(oItem.HomeTelephoneNumber)
                        If phone <> FiltreChiffres(MobileClear) Then
                            oItem.HomeTelephoneNumber = MobileClear
                            oItem.Save()
                        End If

                    End If

                    If oItem.MobileTelephoneNumber = Nothing Then
                        If Mobile <> Nothing Then
                            oItem.MobileTelephoneNumber = Mobile
                            oItem.Save()
                        End If
                    Else

                        ' Mobile includes the prefix, so the digits of the prefix are part of this
                        ' comparison as well.
                        Dim phone = FiltreChiffres(oItem.MobileTelephoneNumber)

                        If phone <> FiltreChiffres(Mobile) Then
                            oItem.MobileTelephoneNumber = Mobile
                            oItem.Save()
                        End If

                    End If

                    If oItem.HomeAddressStreet = Nothing Then
                        If adresse <> Nothing Then
                            oItem.HomeAddressStreet = adresse
                            oItem.Save()
                        End If


                    Else

                        If oItem.HomeAddressStreet <> adresse Then
                            oItem.HomeAddressStreet = adresse
                            oItem.Save()
                        End If


                    End If

                    If oItem.HomeAddressCity = Nothing Then
                        If ville <> Nothing Then
                            oItem.HomeAddressCity = ville
                            oItem.Save()
                        End If
                    Else

                        If oItem.HomeAddressCity <> ville Then
                            oItem.HomeAddressCity = ville
                            oItem.Save()
                        End If

                    End If

                    If oItem.HomeAddressPostalCode = Nothing Then
                        If cp <> Nothing Then
                            oItem.HomeAddressPostalCode = cp
                            oItem.Save()
                        End If
                    Else

                        If oItem.HomeAddressPostalCode <> cp Then
                            oItem.HomeAddressPostalCode = cp
                            oItem.Save()
                        End If

                    End If

                   
                Else

                    ' The names are passed with apostrophes already replaced, so the contact is
                    ' stored under the same form that the Find filter searches for.
                    CreContact(firstName.Replace("'", " "), lastName.Replace("'", " "), mail, HomeTel, Mobile, MobileClear, adresse, ville, cp)

                End If
            Next

            MsgBox("Synchronisation terminée!")
        Catch ex As Exception
            MsgBox("Echec de la synchronisation" + ex.Message)
            ' A failure in Outlook or in reading a row stops the whole pass. Contacts saved before
            ' the error keep their changes.
            log("[ContactOutlook] Erreur : " + ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Returns only the characters of chaine that IsNumeric accepts, in their original order.
    ''' Example: "06.12-34" gives "061234", and "" gives "". chaine must not be Nothing, because its
    ''' Length is read.
    ''' </summary>
    Private Shared Function FiltreChiffres(chaine As String) As String

        Dim retour As String = ""
        Dim k As Integer

        For k = 0 To chaine.Length - 1
            If IsNumeric(chaine.Chars(k)) Then retour = retour + chaine.Chars(k)
        Next
        Return retour

    End Function

    Public Shared Sub SupprimeInactifs()

        Dim req As String
        Dim ds As New DataSet

        ' Selects inactive patients, the opposite filter from the one in Synchro.
        req = "SELECT Prenom, Nom FROM PatientNew WHERE ((PatientNew.[Actif])=Off)"
        ds = SQL.connex(req)

        ActiveOutlook()

        Try

            Dim firstName As String
            Dim lastName As String


            Dim oApp As New Outlook.Application
            Dim oFolder As Outlook.MAPIFolder = oApp.ActiveExplorer.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            Dim oItems As Outlook.Items = oFolder.Items
            Dim oItem As Outlook.ContactItem

            For k As Integer = 0 To ds.Tables(0).Rows.Count - 1 'récupération des patients inactifs
                'récupération des infos du patient k
                firstName = ds.Tables(0).Rows(k)("Prenom").ToString.Replace("'", " ")
                lastName = ds.Tables(0).Rows(k)("Nom").ToString.Replace("'", " ")

                If FindContact(firstName, lastName) = True Then  'si contact trouvé
                    ' Find returns the first matching item, so each inactive row deletes at most
                    ' one contact with that name.
                    oItem = oItems.Find(String.Format("[FirstName]='{0}' and [LastName]='{1}'", firstName, lastName))
                    oItem.Delete()
                End If
            Next
            MsgBox("Suppression terminée!")
        Catch ex As Exception
            MsgBox("Echec de la suppression")
            log("[ContactOutlook] Erreur Suppression contacts inactifs : " + ex.Message)
        End Try
    End Sub

    Public Shared Function GetVersion() As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Makes sure Outlook is running with an explorer window. If reading the Contacts folder
    ''' through ActiveExplorer throws, for example when there is no explorer, it starts Outlook and
    ''' waits. The function never sets its result, so it returns False in every case, and callers
    ''' ignore that value.
    ''' </summary>
    Private Shared Function ActiveOutlook() As Boolean
        '------------------------------------------------------
        'Vérifier la disponibilité de MS Outlook
        'Si le logiciel Outlook ne répondait pas lance le logiciel
        '------------------------------------------------------

        Try
            Dim OUTLOOKAPP As New Outlook.Application
            Try
                Dim objFolder As Outlook.MAPIFolder = OUTLOOKAPP.ActiveExplorer.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            Catch ex2 As Exception
                Try
                    Process.Start("OUTLOOK.EXE")
                    ' Fixed two-second wait for Outlook to open its window. If no window is open by
                    ' then, the Contacts folder is displayed in a new one.
                    System.Threading.Thread.Sleep(2000)
                    If OUTLOOKAPP.ActiveExplorer Is Nothing Then OUTLOOKAPP.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts).Display()
                Catch ex3 As Exception
                    MsgBox(ex3.Message)
                End Try
            End Try
        Catch e As Exception
            ' Reached when creating the Outlook.Application object itself fails, as opposed to
            ' failing to reach the folder.
            MsgBox("Microsoft Outlook ne répond pas ou n'est pas installé.", MsgBoxStyle.Critical)
            log("[ContactOutlook / ActiveOutlook] Erreur : " + e.Message)
        End Try

    End Function


    ''' <summary>
    ''' Builds a mail item with the given recipient, subject and body, then shows it to the user
    ''' instead of sending it. Returns True once the draft is displayed, and False after logging and
    ''' showing a message if any step throws.
    ''' </summary>
    Public Shared Function senMailviaOutlook(dest As String, objet As String, message As String) As Boolean

        Try
            Dim oOutlookApp As Outlook.MAPIFolder

            ' Items.Add on the default Inbox creates a MailItem, which is the type assigned on the
            ' next line.
            oOutlookApp = GetObject("", "Outlook.Application").GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox) 'Get the inbox
            Dim neu As Outlook.MailItem = oOutlookApp.Items.Add
            With neu

                .Subject = objet
                .To = dest
                .Body = message
                .OriginatorDeliveryReportRequested = False 'do not request delivery report

                .ReadReceiptRequested = False 'do not request read receipt
                .Display()
            End With


            Return True
        Catch e As Exception
            log("[ContactOutlook / sendmail] Erreur : " + e.Message)
            langue.message("Une erreur s'est produite lors de la préparation de votre email", MsgBoxStyle.Information)
            Return False
        End Try

    End Function
End Class
