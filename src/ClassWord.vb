Partial Class ClassWord
    ''' <summary>
    ''' The Word application started in New and closed by Fermer. Every document in this class is
    ''' opened and handled through this one instance.
    ''' </summary>
    Dim _ApplicationWord As Microsoft.Office.Interop.Word.Application
    ''' <summary>
    ''' The document opened by OuvrirFichier. Sauver, Fermer, AtteindrePage and the merge all act on
    ''' it, so OuvrirFichier must run first or those calls meet a null reference.
    ''' </summary>
    Dim _MonDocument As Microsoft.Office.Interop.Word._Document
    ''' <summary>
    ''' The insertion point that most methods share. AtteindrePage assigns it, and the text, paste,
    ''' page-break, table and picture methods all write at whatever it holds.
    ''' </summary>
    Dim _MonRange As Microsoft.Office.Interop.Word.Range
    Dim _MonSignet As Microsoft.Office.Interop.Word.Bookmark
    Dim _MesSignets As Microsoft.Office.Interop.Word.Bookmarks
    ''' <summary>
    ''' The last picture added by InsereImage. TailleImage resizes this object, so it has to be
    ''' called after an insertion.
    ''' </summary>
    Dim _MonImage As Microsoft.Office.Interop.Word.InlineShape
    ''' <summary>
    ''' Missing.Value is passed for each optional COM parameter, so Word applies its own default for
    ''' that argument.
    ''' </summary>
    Dim M As Object = System.Reflection.Missing.Value
    Sub New()
        ' Each ClassWord instance starts its own Word application and makes it visible. It stays
        ' open until Fermer calls Quit.
        Me._ApplicationWord = New Microsoft.Office.Interop.Word.ApplicationClass()
        Me._ApplicationWord.Visible = True
    End Sub

    Public Sub OuvrirFichier(ByVal FileName As String)
        ' Documents.Add takes FileName as a template, so a new document is created from the file
        ' rather than the file itself being opened. NewTemplate is False, the document type is
        ' left at its default and Visible is True.
        Me._MonDocument = Me._ApplicationWord.Documents.Add(FileName, False, M, True)
    End Sub

    Public Sub Sauver(ByVal FileName As String)
        Try
            ' Only the file name is given; the remaining Missing arguments keep Word's defaults.
            ' The Sub returns nothing, so the message box is the only sign that saving failed.
            Me._MonDocument.SaveAs(FileName, M, M, M, M, M, M, M,
                               M, M, M, M, M, M, M, M)
        Catch
            MessageBox.Show("Le fichier Word n'a pas pu être enregistré.", "Erreur d'enregistrement", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Public Sub Fermer()
        ' Close and Quit receive Missing for every argument, so Word's defaults decide how unsaved
        ' changes are handled. The document is closed before the application is shut down.
        Me._MonDocument.Close(M, M, M)
        ' Application refers back to the same Word instance. After Quit, this object cannot be
        ' used again.
        Me._ApplicationWord.Application.Quit(M, M, M)
    End Sub

    Public Sub FusionnerPlusieurFichiers(ByVal FichierPrincipal As String, ByVal FichiersAInserer As String())
        ' @param Tableau des Fichiers à Fusionner ['fichier1.doc' , 'fichier2.doc' ...]
        OuvrirFichier(FichierPrincipal)
        ' Both the main file's bookmark lookup and the page break below use whatever _MonRange
        ' holds after this call. The Boolean result is not checked.
        IsSignetExist("FinPage")
        Me._MonRange.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
        ' The loop walks the array from its last element down to index 0 and inserts every file at
        ' the same _MonRange. For {a.doc, b.doc}, b.doc is inserted first and a.doc second. An
        ' empty array skips the loop.
        Dim j As Integer = FichiersAInserer.Length - 1
        While j > -1
            Dim f = FichiersAInserer(j)
            Me._MonRange.InsertFile(f, M, M, M, M)
            j = j - 1
        End While
        ' The page to remove is derived from the array length. With 2 inserted files it targets
        ' page 4 (2 + 2).
        SupprimePage(FichiersAInserer.Length + 2)
    End Sub

    Public Sub SupprimePage(ByVal NumeroPage As Integer)
        ' AtteindrePage moves the Word selection to the start of NumeroPage. The backspace then
        ' deletes the character just before it, which joins that page to the previous one when
        ' that character is a manual page break.
        AtteindrePage(NumeroPage)
        Dim objsel As Microsoft.Office.Interop.Word.Selection = Me._ApplicationWord.Selection
        objsel.TypeBackspace()
    End Sub

    Public Sub InsererPage()
        ' Inserts a manual page break at the current range, so _MonRange must already be set.
        Me._MonRange.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
    End Sub

    Public Function AtteindreSignet(ByVal NomSignet As String, ByVal Texte As String) As Boolean
        ' The text is appended only when the bookmark lookup succeeds. Otherwise the bookmark name
        ' and the text are logged, False is returned and the document is left unchanged.
        If IsSignetExist(NomSignet) Then
            Me._MonRange.InsertAfter(Texte)
            Return True
        Else
            ClassVelriNix.log("WARNING signet : Lors de la génération de la facture le signet <" & NomSignet & "> n'a pas été trouvé et le texte <" & Texte & "> n'a pas été remplacé.")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Pastes the clipboard at the range once the bookmark is found. No return type is declared, so
    ''' the Boolean comes back typed as Object.
    ''' </summary>
    Public Function AtteindreSignerColler(ByVal nomSignet As String)
        If IsSignetExist(nomSignet) Then
            Me._MonRange.Paste()
            Return True
        Else
            Return False
        End If
    End Function

    Public Function EcrireTexteApresLaSelection(ByVal Texte As String) As Boolean
        Try
            ' Any COM error, and also a _MonRange that was never set, is turned into False rather
            ' than an exception.
            Me._MonRange.InsertAfter(Texte)
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function CreerTableauRemise(ByVal NomSignet As String, ByVal dts As DataSet) As Boolean
        'Créer un tableau à l'endroit du signet spécifié

        Try
            ' The first DataTable gives the body rows, and one extra row holds the header. For
            ' example, 3 data rows give a 4 x 5 table.
            Dim NbLigne As Integer = dts.Tables(0).Rows.Count
            Dim NbColonne As Integer = 5
            Dim IDTUTEUR, Nom, NomDocToP, IDPatientRecu, SommeValueCheque As String
            Dim Somme As Integer = 0
            Dim i As Integer
            Dim Texte As String = ""
            If IsSignetExist(NomSignet) = True Then
                ' Tables.Add puts the table in place of the current range. Tables(1) then takes
                ' the first table inside that range as the new one.
                _MonRange.Tables.Add(_MonRange, NbLigne + 1, NbColonne)
                Dim _MonTableau As Microsoft.Office.Interop.Word.Table = _MonRange.Tables(1)
                ' Borders.Enable = 1 turns on every border. The font settings cover all cells,
                ' including those filled later.
                _MonTableau.Borders.Enable = 1

                _MonTableau.Range.Font.Size = 10
                _MonTableau.Range.Font.Name = "Calibri"
                ' DistributeWidth evens the columns first, then the explicit point widths override
                ' each one: 70 + 120 + 150 + 70 + 50 = 460 points in all.
                _MonTableau.Columns.DistributeWidth() 'Egaliser les tailles des colonnes

                _MonTableau.Columns(1).SetWidth(70, Microsoft.Office.Interop.Word.WdRulerStyle.wdAdjustNone)
                _MonTableau.Columns(2).SetWidth(120, Microsoft.Office.Interop.Word.WdRulerStyle.wdAdjustNone)
                _MonTableau.Columns(3).SetWidth(150, Microsoft.Office.Interop.Word.WdRulerStyle.wdAdjustNone)
                _MonTableau.Columns(4).SetWidth(70, Microsoft.Office.Interop.Word.WdRulerStyle.wdAdjustNone)
                _MonTableau.Columns(5).SetWidth(50, Microsoft.Office.Interop.Word.WdRulerStyle.wdAdjustNone)

                ' Row 1 is the header. DataTable row i - 1 goes to table row i + 1.
                _MonTableau.Cell(1, 1).Range.Text = "Date"
                _MonTableau.Cell(1, 2).Range.Text = "Nom Prénom"
                _MonTableau.Cell(1, 3).Range.Text = "Note de Paiement"
                _MonTableau.Cell(1, 4).Range.Text = "Numéro de chèque"
                _MonTableau.Cell(1, 5).Range.Text = "Montant"
                _MonTableau.Cell(1, 1).Range.Font.Bold = 10
                _MonTableau.Cell(1, 2).Range.Font.Bold = 20
                _MonTableau.Cell(1, 3).Range.Font.Bold = 20
                _MonTableau.Cell(1, 4).Range.Font.Bold = 20
                _MonTableau.Cell(1, 5).Range.Font.Bold = 20

                ' A double top border on each header cell sets the header apart from the text
                ' above the table.
                _MonTableau.Cell(1, 1).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble

                _MonTableau.Cell(1, 2).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble
                _MonTableau.Cell(1, 3).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble
                _MonTableau.Cell(1, 4).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble
                _MonTableau.Cell(1, 5).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble

                ' Columns are read by position, not by name. Positions 6, 0, 7, 5 and 1 fill cells
                ' 1 to 5 in that order, so the query feeding this method must keep that column
                ' order.
                For i = 1 To dts.Tables(0).Rows.Count

                    NomDocToP = dts.Tables(0).Rows(i - 1).Item(6).ToString()
                    Nom = dts.Tables(0).Rows(i - 1).Item(0).ToString()
                    SommeValueCheque = dts.Tables(0).Rows(i - 1).Item(7).ToString()
                    IDPatientRecu = dts.Tables(0).Rows(i - 1).Item(5).ToString()
                    IDTUTEUR = dts.Tables(0).Rows(i - 1).Item(1).ToString()
                    ' The running total of column 1 is what ends up at the montant_total bookmark.
                    ' For example, values 30, 45 and 25 give 100.
                    Somme = Somme + ClassVelriNix.StringToInteger(IDTUTEUR)

                    ' Column 6 must hold at least 10 characters or Substring throws, the rest of
                    ' the table is left unfilled and False is returned.
                    _MonTableau.Cell(i + 1, 1).Range.Text = NomDocToP.Substring(0, 10)
                    _MonTableau.Cell(i + 1, 2).Range.Text = Nom
                    _MonTableau.Cell(i + 1, 3).Range.Text = SommeValueCheque
                    _MonTableau.Cell(i + 1, 4).Range.Text = IDPatientRecu
                    _MonTableau.Cell(i + 1, 5).Range.Text = IDTUTEUR & " " & ClassVelriNix.devise
                Next

                _MonTableau = Nothing
                ' This moves _MonRange to another bookmark, so the table's range is no longer
                ' current. If montant_total is missing, the call only logs, and True is still
                ' returned.
                AtteindreSignet("montant_total", Somme & " " & ClassVelriNix.devise)
            End If
            ' True is also returned when NomSignet is not found and no table is built. Only an
            ' exception gives False, after its message is logged.
            Return True
        Catch ex As Exception
            ClassVelriNix.log("Remise : le tableau des chèques n'a pas pu être rempli. Erreur : " & ex.Message)
            Return False
        End Try
    End Function

    Public Function CréerTableauFacture(ByVal NomSignet As String, ByVal dts As DataSet) As Boolean
        'Créer un tableau à l'endroit du signet spécifié
        Try
            Dim NbLigne As Integer = dts.Tables(0).Rows.Count
            ' The table gets Columns.Count - 2 columns, but cells are written up to column 3, so
            ' the DataTable needs at least 5 columns. Rows are the header, one per data row, a
            ' total row and an amount row; 2 data rows give 5 rows.
            Dim NbColonne As Integer = dts.Tables(0).Columns.Count - 1
            Dim idTuteur, dateSeance, noteSeance, tarifSeance, idPatient As String
            Dim SommeGlobaleTuteur As Integer = 0
            Dim SommeGlobalePatient As Integer = 0
            Dim i As Integer
            Dim Texte As String = ""

            If IsSignetExist(NomSignet) = True Then
                _MonRange.Tables.Add(_MonRange, NbLigne + 3, NbColonne - 1)
                Dim _tableau As Microsoft.Office.Interop.Word.Table = _MonRange.Tables(1)
                _tableau.Borders.Enable = 1

                _tableau.Range.Font.Size = 10
                _tableau.Range.Font.Name = "Calibri"
                _tableau.Columns.DistributeWidth() 'Egaliser les tailles des colonnes
                _tableau.Columns(2).SetWidth(150, Microsoft.Office.Interop.Word.WdRulerStyle.wdAdjustNone)
                _tableau.Cell(1, 1).Range.Text = "Description"
                _tableau.Cell(1, 2).Range.Text = "Montant réglé"
                _tableau.Cell(1, 3).Range.Text = "Honoraires facturés"
                _tableau.Cell(1, 1).Range.Font.Bold = 10
                _tableau.Cell(1, 2).Range.Font.Bold = 20
                _tableau.Cell(1, 3).Range.Font.Bold = 20

                _tableau.Cell(1, 1).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble
                _tableau.Cell(1, 2).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble
                _tableau.Cell(1, 3).Range.Borders.Item(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble

                For i = 1 To dts.Tables(0).Rows.Count

                    tarifSeance = dts.Tables(0).Rows(i - 1).Item(1).ToString()
                    dateSeance = dts.Tables(0).Rows(i - 1).Item(0).ToString()
                    idPatient = dts.Tables(0).Rows(i - 1).Item(2).ToString()
                    noteSeance = dts.Tables(0).Rows(i - 1).Item(3).ToString()
                    idTuteur = dts.Tables(0).Rows(i - 1).Item(4).ToString()

                    ' Column 1 is added to SommeGlobaleTuteur and column 4 to SommeGlobalePatient
                    ' before any label replaces the displayed amount.
                    SommeGlobaleTuteur = SommeGlobaleTuteur + ClassVelriNix.StringToInteger(tarifSeance)
                    SommeGlobalePatient = SommeGlobalePatient + ClassVelriNix.StringToInteger(idTuteur)

                    ' Column 0 must hold at least 10 characters; otherwise Substring throws and
                    ' the catch returns False with the table partly filled.
                    _tableau.Cell(i + 1, 1).Range.Text = "Consultation du " & dateSeance.Substring(0, 10)
                    tarifSeance = tarifSeance & " " & ClassVelriNix.devise
                    ' The codes NP and FO in column 2 replace only the displayed text. The amount
                    ' was already added to the total above.
                    If idPatient = "NP" Then
                        tarifSeance = ("non réglé")
                    End If
                    If idPatient = "FO" Then
                        tarifSeance = ("Prépayée")
                    End If

                    _tableau.Cell(i + 1, 2).Range.Text = tarifSeance

                    _tableau.Cell(i + 1, 3).Range.Text = idTuteur & ClassVelriNix.devise
                Next

                ' After the For loop, i is one past the last row, so i - 1 is the row count.
                ' Exactly one row (i = 2) selects the singular wording. With no rows, i stays 1
                ' and the label reads "0 séances".
                If i = 2 Then
                    _tableau.Cell(NbLigne + 2, 1).Range.Text = "Total (" & (i - 1).ToString() & " séance): "
                Else
                    _tableau.Cell(NbLigne + 2, 1).Range.Text = "Total (" & (i - 1).ToString() & " séances): "
                End If

                ' Right-aligning the label and removing its left border makes the total row read
                ' as a caption beside the amounts.
                _tableau.Cell(NbLigne + 2, 1).Range.ParagraphFormat.Alignment = (Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphRight)
                _tableau.Cell(NbLigne + 2, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderLeft).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone

                'Fin des sommation
                _tableau.Cell(NbLigne + 2, 2).Range.Text = SommeGlobaleTuteur.ToString() & ClassVelriNix.devise
                _tableau.Cell(NbLigne + 2, 3).Range.Text = SommeGlobalePatient.ToString() & " " & ClassVelriNix.devise
                _tableau.Cell(NbLigne + 3, 1).Range.Text = "Montant à payer* : "
                _tableau.Cell(NbLigne + 3, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderLeft).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
                _tableau.Cell(NbLigne + 3, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderBottom).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
                _tableau.Cell(NbLigne + 3, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone

                _tableau.Cell(NbLigne + 3, 1).Range.ParagraphFormat.Alignment = (Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphRight)
                'MONTANT A REGLER
                _tableau.Cell(NbLigne + 3, 2).Range.Text = SommeGlobalePatient - SommeGlobaleTuteur & " " & ClassVelriNix.devise
                _tableau.Cell(NbLigne + 3, 3).Range.Text = "-"
                _tableau = Nothing
            End If
            Return True
        Catch
            ' Any exception, such as a short date or too few columns, is swallowed without logging
            ' and gives False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies to the paragraphs of whatever range _MonRange was last set to.
    ''' </summary>
    Public Sub AlignementRange(ByVal Alignement As Microsoft.Office.Interop.Word.WdParagraphAlignment)
        'Aligner le texte à gauche au centre ou à droite.
        Me._MonRange.ParagraphFormat.Alignment = Alignement
    End Sub

    Public Sub AtteindrePage(ByVal NumeroPage As Integer)
        'Positionner le range sur NumeroPage
        Dim oWhat As Object = Microsoft.Office.Interop.Word.WdGoToItem.wdGoToPage
        ' wdGoToFirst with a count of NumeroPage targets that absolute page number rather than
        ' moving relative to the selection. For example, 3 lands at the start of page 3.
        Dim oWhich As Object = Microsoft.Office.Interop.Word.WdGoToDirection.wdGoToFirst
        Dim oCount As Object = NumeroPage
        ' The returned range replaces _MonRange. Selecting it also moves Word's selection there,
        ' which SupprimePage needs for TypeBackspace.
        Me._MonRange = Me._MonDocument.GoTo(oWhat, oWhich, oCount, M)
        Me._MonRange.Select()
    End Sub

    Public Sub InsereImage(ByVal FichierImage As String)
        ' LinkToFile is True and SaveWithDocument is False, so the document keeps a link to
        ' FichierImage instead of a stored copy of the picture.
        Dim oSaveWithDocument As Object = False
        Dim oLinkToFile As Object = True
        Me._MonImage = Me._MonRange.InlineShapes.AddPicture(FichierImage, oLinkToFile, oSaveWithDocument, M)
    End Sub

    Public Sub TailleImage(ByVal Pourcent As Integer)
        ' Scaling starts from the current size, so calls compound: 50 then 50 leaves 25% of the
        ' original. Height and width use the same factor, which keeps the proportions.
        Dim OldHeight As Single = Me._MonImage.Height
        Dim OldWidth As Single = Me._MonImage.Width
        Me._MonImage.Height = OldHeight * Pourcent / 100
        Me._MonImage.Width = OldWidth * Pourcent / 100
    End Sub

End Class
