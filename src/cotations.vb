''' <summary>
''' Turns stored questionnaire answers into RTF-formatted scoring reports, one Shared Sub per
''' questionnaire, and each Sub appends its block to the shared cotation string. Every scoring Sub
''' reads Tables(1) of the DataSet it receives, finds the first row of its questionnaire with
''' FixNoQuestion, and numbers each matching row as row index + 1 minus that start row, so a
''' questionnaire's rows must sit together and in question order. Answers are summed into subscales
''' by question number, some first passing through reversal helpers such as inverse, STAI_inverse or
''' coteanorexie. Totals are then compared with fixed cut-offs, or with a mean and deviation through
''' pScoring. The item-text functions return the wording of single questions for the report, and
''' since nothing in the class clears cotation, blocks from successive calls pile up in call order.
''' </summary>
Public Class cotations

    ''' <summary>
    ''' Shared by every call in the process. Each scoring Sub adds its block at the end, usually
    ''' closed by "\par\par", and no member of the class resets it. Because the append is the last
    ''' step inside each Try, a Sub that throws earlier adds nothing at all.
    ''' </summary>
    Public Shared cotation As String = "" 'stock les données pour chaque cotation
    ' prendre un questionnaire puis écrire la règle métier pour la cotation
    ' assigner les données qui sont récupérées en json pour les transformer en données texte exploitables

    ' #############################################################################################
    ' ##########   Les fonctions pour la cotation des tests avec acces direct à ACCESS
    ' ####################################################################################################

    Public Shared Sub modele(dts As DataSet)
        ' Shows the steps the scoring Subs repeat: locate the start row of questionnaire
        ' InpNoQuestionnaire, walk every row of Tables(1), keep the rows whose first column equals
        ' that number, and turn each row index into a question number. Here the report text is
        ' built from the fixed header and an empty parag.
        Dim i, j, z As Integer
        ' Set to 9, the same questionnaire number that ID9_Q_des_sensations scores. Both the row
        ' filter and the error-box title use it.
        Dim InpNoQuestionnaire As Integer = 9
        Dim texteRetour As String = ""
        Dim parag As String = ""

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                ' Rows of other questionnaires fail this test but still advance i. That is why the
                ' question number is derived from the start row rather than from a separate
                ' counter.
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    ' Column 2 holds the answer and is converted implicitly to Integer. A value
                    ' that cannot be converted throws, and control jumps to the Catch.
                    j = dts.Tables(1).Rows(i).Item(2)
                    ' Question number = row index + 1 - start row. If questionnaire 9 starts at
                    ' row 40, row 40 is question 1 and row 44 is question 5.
                    z = i + 1 - pointeur
                End If
            Next

            ' mise en forme de la cotation
            texteRetour = "\b Questionnaire évaluant les différents thèmes des inquiétudes du sujet anxieux\b0\par\par  "
            texteRetour += "\b Résultat : \bo " + parag + "\par "


            ' Reached only when every step above succeeded, so a failing questionnaire leaves
            ' cotation exactly as it was.
            cotation += texteRetour + "\par\par"
        Catch ex As Exception
            ' The error is shown in a modal box titled with the questionnaire number and is not
            ' rethrown, so the caller goes on to its next step.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try

    End Sub

    ''' <summary>
    ''' Scores questionnaire 7: thirty items are split into six five-item domains, each printed out
    ''' of 20, and the sum of the six picks one of four interpretation texts. It is the only Sub
    ''' that reports a failure through ClassVelriNix.log instead of a message box.
    ''' </summary>
    Shared Sub ID7_Domaine_inquietude(dts As DataSet)

        ' Integer locals start at 0 in VB, so the domain sums need no explicit reset before the
        ' loop.
        Dim i, j, noQuestion, valeur, pointeur As Integer
        Dim domaine_1, domaine_2, domaine_3, domaine_4, domaine_5, domaine_6 As Integer

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            pointeur = FixNoQuestion(dts, 7)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                ' The questionnaire number is compared as the text "7" against the first column's
                ' string form.
                If (dts.Tables(1).Rows(i).Item(0).ToString() = "7") Then 'extraction des questions par elimination
                    valeur = dts.Tables(1).Rows(i).Item(2)
                    ' With questionnaire 7 starting at row 100, row 100 is question 1 and row 129
                    ' is question 30. Any question number outside 1 to 30 matches no Case below
                    ' and adds nothing.
                    noQuestion = i + 1 - pointeur

                    ' The six Case lists together cover questions 1 to 30, each exactly once, so
                    ' every answer feeds one and only one domain.
                    Select Case noQuestion
                        Case 4, 19, 22, 24, 28 'bon contacte social : 20
                            domaine_1 += valeur

                        Case 2, 12, 18, 21, 23 ' manque de confiance en soi : 20
                            domaine_2 += valeur

                        Case 3, 5, 9, 15, 26 ' Futur sans objectif et sans espoir : 20
                            domaine_3 += valeur

                        Case 7, 16, 20, 29, 30 'Incompétence au travail : 20
                            domaine_4 += valeur

                        Case 1, 8, 10, 13, 14 'menace financière : 20
                            domaine_5 += valeur

                        Case 6, 11, 17, 25, 27 ' menace physique : 20
                            domaine_6 += valeur

                    End Select

                End If

            Next

            ' The overall score is the plain sum of the six domains. For example, domain sums of
            ' 8, 5, 6, 4, 7 and 3 give 33.
            Dim scoreGlobal As Integer = domaine_1 + domaine_2 + domaine_3 + domaine_4 + domaine_5 + domaine_6
            ' Construction des textes attendus
            Dim inquietudeType As String = ""
            Dim inquietude As String = ""
            Dim domaine As String = ""

            ' Select Case takes the first matching branch, so "< 44" only sees scores from 21 up.
            ' A score of 30 gives the mild-anxiety text, 50 the other-anxiety-disorder text and 56
            ' or more the generalised-anxiety text.
            Select Case scoreGlobal
                Case < 21
                    inquietude = "Sujet normal"
                Case < 44
                    inquietude = "Sujet légèrement anxieux, non pathologique"
                Case < 56
                    inquietude = "Sujet ayant un autre trouble anxieux"
                Case >= 56
                    inquietude = "Sujet souffrant d'un trouble d'anxiété généralisé"
            End Select

            ' The domain lines are written in a fixed order, each with a literal /20 ceiling and
            ' ended by "\par ", so each becomes its own RTF paragraph.
            domaine = "Les relation aux autres (score = " + domaine_1.ToString() + "/20)\par "
            domaine += "manque de confiance (score = " + domaine_2.ToString() + "/20)\par "
            domaine += "Futur sans objectif (score = " + domaine_3.ToString() + "/20)\par "
            domaine += "incompétence au travail (score = " + domaine_4.ToString() + "/20)\par "
            domaine += "menace financière (score = " + domaine_5.ToString() + "/20)\par "
            domaine += "menace physique (score = " + domaine_6.ToString() + "/20)\par "

            ' Mise en forme des textes attendus
            inquietudeType = "\b Questionnaire évaluant les différents thèmes des inquiétudes du sujet anxieux\b0\par "
            ' The chosen interpretation text follows the bold "Résultat" label; "\b0" switches
            ' bold off before it.
            inquietudeType = inquietudeType + "\b Résultat : \b0 " + inquietude + "\par "

            ' The domain block goes after the result line, so the report reads header, verdict,
            ' then the six domain scores.
            inquietudeType += "\b Domaines d'inquiétudes :\b0\par "
            inquietudeType += domaine

            ' Appended only after all text is built, so an exception during formatting leaves
            ' cotation unchanged.
            cotation = cotation + inquietudeType + "\par\par"

        Catch ex As Exception
            ' Only the message text is logged. Nothing is added to cotation and no dialog appears,
            ' so the report simply lacks this block.
            ClassVelriNix.log(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Scores questionnaire 9 as one plain total of every answer. It logs each answer through
    ''' ClassVelriNix.log and maps the total to a population label, printed out of 85.
    ''' </summary>
    Public Shared Sub ID9_Q_des_sensations(dts As DataSet)
        ' #################################################################
        Console.WriteLine("Cotation du Questionnaire des sensations (Id 9)")

        ' j holds the current answer; no is the derived question number, used only in the log
        ' line.
        Dim i, j, no, s As Integer
        Dim InpNoQuestionnaire As Integer = 9
        Dim texteRetour As String = ""
        Dim parag As String = ""

        'variable pour les items

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)


            ' Running total over every row of the questionnaire. No item is reversed or weighted,
            ' so the score is just the sum of the stored answers.
            Dim qsc As Integer = 0 'score des items A
            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                ' Only rows whose first column matches 9 are counted, whatever their position in
                ' the table.
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    ' Unlike the Console.WriteLine echo in most other Subs, this Sub sends each
                    ' answer to ClassVelriNix.log.
                    ClassVelriNix.log("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' j already holds the converted answer, so the total grows by exactly the
                    ' stored value.
                    qsc = qsc + j

                End If
            Next

            ' mise en forme de la cotation

            texteRetour = "\b Questionnaire des sensations corporelles (QSC)\b0\par "
            texteRetour += "Ce questionnaire évalue la peur des sensations physiques associées à l'anxiété \par "
            texteRetour += "L'intérêt du QSC serait de prédire l'évitement phobique : plus les peurs corporelles sont grandes et plus l'évitement phobique est important (Arrindell,1993) \par "

            ' Bands are tested by value. A total of 25 gives the general-population text, 55 the
            ' agoraphobic text and 60 the above-ceiling text.
            Select Case qsc
                Case < 30
                    parag = "Population générale."
                Case 51 To 58
                    parag = "Correspond à une population agoraphobe"
                Case > 58
                    parag = "Au delà du plafond."
            End Select


            ' The ceiling 85 is fixed text and does not depend on how many rows were read.
            texteRetour = texteRetour + "\b Résultat : \b0 " + parag + "(score = " + qsc.ToString() + "/85) \par "

            ' Added only after the whole block is built.
            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try

    End Sub

    ''' <summary>
    ''' Scores questionnaire 10: 160 items are sorted into thirteen schemas, and each schema is
    ''' reported as a percentage of its maximum. Each percentage is followed by the items answered
    ''' at or above a threshold the user chooses in a dialog, which is shown before any data is
    ''' read.
    ''' </summary>
    Public Shared Sub ID10_Questionnaires_des_attitudes(dts As DataSet)
        ' ######################################################
        ' Questionnaires d'attitude id10
        ' #####################################################
        Console.WriteLine("Cotation du Questionnaire d'attitudes (Id 10)")

        ' Demander la cotation du patient
        Dim reponse_mg As MsgBoxResult = MsgBox("Souhaitez vous récupérer les items pour lesquels le patient a répondu" & vbNewLine &
                                                " - récupérer les items côtés 5/6 et 6/6 (cliquez sur Oui)" & vbNewLine &
                                                " - récupérer seulement les items côtés 6/6 (cliquez sur Non)" & vbNewLine &
                                                " - ne récupérer aucun item (cliquez sur Annuler)", MsgBoxStyle.YesNoCancel, "Résultats questionnaires des schémas")
        ' Traiatemnt de la réponse de la boite de dialogue
        Dim raw_score As Integer
        ' Yes lists items answered 5 or 6, and No lists only 6. Cancel sets 7, which no answer of
        ' at most 6 reaches, so no items are listed. The percentages are printed in every case.
        If reponse_mg = MsgBoxResult.Yes Then raw_score = 5
        If reponse_mg = MsgBoxResult.No Then raw_score = 6
        If reponse_mg = MsgBoxResult.Cancel Then raw_score = 7


        ' InpNoQuestionnaire is fixed to 10 just below and also titles the error box.
        Dim i, j, no, s, InpNoQuestionnaire As Integer
        InpNoQuestionnaire = 10
        Dim texteRetour, strScheme1, strScheme2, strScheme3, strScheme4, strScheme5, strScheme6, strScheme7, strScheme8, strScheme9, strScheme10, strScheme11, strScheme12, strScheme13, strScheme14 As String
        texteRetour = ""
        strScheme1 = ""
        strScheme2 = ""
        strScheme3 = ""
        strScheme4 = ""
        strScheme5 = ""
        strScheme6 = ""
        strScheme7 = ""
        strScheme8 = ""
        strScheme9 = ""
        strScheme10 = ""
        strScheme11 = ""
        strScheme12 = ""
        strScheme13 = ""
        strScheme14 = ""
        ' These are the schema totals. The maxima in the Case comments (60, 90, 144 and so on) are
        ' six points per item, and the same divisors are used for the percentages below.
        Dim score_1, score_2, score_3, score_4, score_5, score_6, score_7, score_8, score_9, score_10, score_11, score_12, score_13, pointeur, valeur As Integer
        score_1 = 0
        score_2 = 0
        score_3 = 0
        score_4 = 0
        score_5 = 0
        score_6 = 0
        score_7 = 0
        score_8 = 0
        score_9 = 0
        score_10 = 0
        score_11 = 0
        score_12 = 0
        score_13 = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            pointeur = FixNoQuestion(dts, InpNoQuestionnaire)

            ' One pass over the table fills all thirteen totals and item lists together.
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    ' The answer is added unchanged; no schema item is reversed.
                    valeur = dts.Tables(1).Rows(i).Item(2)
                    ' Question numbers run from 1 at the questionnaire's first row, as computed by
                    ' FixNoQuestion.
                    no = i + 1 - pointeur

                    ' Mise en forme des données pour chaque schémas
                    Select Case no
                        ' The thirteen lists share no number and together cover questions 1 to
                        ' 160, so every answer feeds exactly one schema.
                        Case 7, 20, 39, 49, 55, 64, 70, 101, 108, 120 ' scheme 1 : Incompétence : 10 items : 60 max
                            score_1 += valeur
                            ' item_schema returns the item's line only when valeur reaches
                            ' raw_score, and an empty string otherwise. Each strSchemeN therefore
                            ' lists its qualifying items in question order.
                            strScheme1 += item_schema(no, valeur, raw_score)
                        Case 2, 24, 29, 45, 84, 85, 90, 103, 134, 142, 145, 148, 149, 152, 158 ' scheme 2 : Carence émotionnelle : 15 items : 90 max
                            score_2 += valeur
                            strScheme2 += item_schema(no, valeur, raw_score)
                        Case 1, 16, 21, 28, 32, 38, 48, 50, 53, 58, 66, 77, 79, 82, 100, 106, 109, 115, 121, 126, 128, 129, 137, 153 ' scheme 3 : Isolement : 24 items : 144 max
                            score_3 += valeur
                            strScheme3 += item_schema(no, valeur, raw_score)
                        Case 5, 34, 35, 46, 52, 61, 62, 72, 75, 88, 91, 92, 97, 107, 112, 124, 125, 135, 155 ' scheme 4 : Auto-control insuffisant: 19 items : 114 max
                            score_4 += valeur
                            strScheme4 += item_schema(no, valeur, raw_score)
                        Case 8, 13, 18, 26, 41, 57, 65, 71, 73, 89, 94, 127, 131, 133, 139, 146, 150 'scheme 5 : Méfiance 17 items :102 max
                            score_5 += valeur
                            strScheme5 += item_schema(no, valeur, raw_score)
                        Case 4, 63, 68, 80, 81, 99, 102, 105, 114, 117, 118, 119, 140, 151, 157, 160 ' scheme 6 : Sacrifice de soi : 16 items : 96 max
                            score_6 += valeur
                            strScheme6 += item_schema(no, valeur, raw_score)
                        Case 6, 10, 12, 17, 23, 27, 43, 87, 96, 111, 116, 123, 130, 143, 159 'scheme 7 : sens moral implacable : 15 items : 90 max
                            score_7 += valeur
                            strScheme7 += item_schema(no, valeur, raw_score)
                        Case 15, 22, 36, 51, 67, 83, 98, 110, 136 'scheme 8 : Abandon : 9 items : 54 max
                            score_8 += valeur
                            strScheme8 += item_schema(no, valeur, raw_score)
                        Case 9, 33, 47, 54, 56, 113, 156 'scheme 9 : Attachement : 7 items : 42 max
                            score_9 += valeur
                            strScheme9 += item_schema(no, valeur, raw_score)
                        Case 19, 25, 44, 60, 69, 78, 104, 141 'scheme 10 : Vulnérabilité : 8 items : 48 max
                            score_10 += valeur
                            strScheme10 += item_schema(no, valeur, raw_score)
                        Case 3, 11, 14, 30, 31, 37, 76, 86, 95, 122, 132, 138 'scheme 11 : Dépendance : 12 items : 72 max
                            score_11 += valeur
                            strScheme11 += item_schema(no, valeur, raw_score)
                        Case 40, 59, 93, 144, 147 'scheme 12 : inhibition émotionnelle : 5 items : 30 max
                            score_12 += valeur
                            strScheme12 += item_schema(no, valeur, raw_score)
                        Case 42, 74, 154 'scheme 13 : peur perdre le contrôle : 3 items : 18 max
                            score_13 += valeur
                            strScheme13 += item_schema(no, valeur, raw_score)

                    End Select
                End If
            Next

            texteRetour = "\b Questionnaire d'attitudes des schémas de pensées\b0 \par "
            texteRetour += "\b Pour chaque schéma, voici les réponses côtées 'me décrit parfaitement' : \b0 \par "

            ' ratio is an Integer, so each Double quotient is rounded when assigned. For example,
            ' 45/60*100 = 75 gives 75, and 50/90*100 ≈ 55.56 gives 56.
            Dim ratio As Integer
            ' The quotient is taken on the schema's own maximum, so each percentage is relative to
            ' that schema's size, not to the whole questionnaire.
            ratio = score_1 / 60 * 100
            texteRetour = texteRetour + "\ul Schéma d'incompétence : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme1

            ratio = score_2 / 90 * 100
            texteRetour = texteRetour + "\ul Schéma de Carence émotionnelle : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme2

            ratio = score_3 / 144 * 100
            texteRetour = texteRetour + "\ul Schéma d'isolement : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme3

            ratio = score_4 / 114 * 100
            texteRetour = texteRetour + "\ul Schéma d'auto-contrôle insuffisant : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme4

            ratio = score_5 / 102 * 100
            texteRetour = texteRetour + "\ul Schéma de Méfiance : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme5

            ratio = score_6 / 96 * 100
            texteRetour = texteRetour + "\ul Schéma de Sacrifice de soi : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme6

            ratio = score_7 / 90 * 100
            texteRetour = texteRetour + "\ul Schéma du sens moral implacable : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme7

            ratio = score_8 / 54 * 100
            texteRetour = texteRetour + "\ul Schéma d'Abandon : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme8

            ratio = score_9 / 42 * 100
            texteRetour = texteRetour + "\ul Schéma d'Attachement : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme9

            ratio = score_10 / 48 * 100
            texteRetour = texteRetour + "\ul Schéma de vulnérabilité : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme10

            ratio = score_11 / 72 * 100
            texteRetour = texteRetour + "\ul Schéma de Dépendance : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme11

            ratio = score_12 / 30 * 100
            texteRetour = texteRetour + "\ul Schéma d'Inhibition Emotionnelle : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme12

            ratio = score_13 / 18 * 100
            texteRetour = texteRetour + "\ul Schéma de Peur de perdre le controle : \ulnone " + ratio.ToString() + "% \par "
            texteRetour += strScheme13


            ' Each schema's heading is immediately followed by its own listed items, in the fixed
            ' order of the calls above.
            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            ' Note that the dialog asking for the threshold ran before this Try. A failure here
            ' still comes after that user prompt.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 11 into four dimensions. Some items add their answer directly, while
    ''' reversed items add one point only when the answer is 0. Each dimension is then compared with
    ''' male and female reference bands.
    ''' </summary>
    Public Shared Sub ID11_Eysenck(dts As DataSet)
        ' #################################################################
        Console.WriteLine("Cotation du Questionnaire de personnalité d'Eysenck (EPQ-R) (Id 11)")
        ' The questionnaire number is used for filtering rows and for titling the error box.
        Dim InpNoQuestionnaire As Integer = 11
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim psychotism = 0
        ' These dimension counters start at 0 and are only ever increased inside the loop.
        Dim extraversion = 0
        Dim neuroticism = 0
        Dim mensonge = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                ' Only rows of questionnaire 11 are scored; other rows just advance the index.
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    ' The answer is read once per row and reused by whichever Case matches.
                    j = dts.Tables(1).Rows(i).Item(2)
                    ' As elsewhere, question 1 is the first row of questionnaire 11 found by
                    ' FixNoQuestion.
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' Question numbers that appear in no list add nothing. With answers of 0 or 1,
                    ' each maximum equals its item count: there are 24 neuroticism items, and 6
                    ' direct plus 15 reversed lie items make the printed 21.
                    Select Case no
                        Case 25, 29, 30, 34, 37, 42, 48, 50, 56, 73, 75, 91, 95
                            psychotism += j
                        Case 2, 5, 7, 9, 12, 14, 18, 21, 41, 54, 59, 64, 68, 79, 81, 85, 88, 96, 99
                            ' For these 19 reversed psychoticism items, an answer of 0 adds one
                            ' point; together with the 13 direct items that gives the printed
                            ' ceiling of 32.
                            If j = 0 Then psychotism += 1
                        Case 1, 6, 11, 16, 20, 28, 36, 40, 45, 51, 55, 58, 61, 63, 67, 69, 72, 78, 90, 94
                            extraversion += j
                        ' Reversed extraversion items (23 E items and 32 P items, as the report
                        ' prints): one point for an answer of 0.
                        Case 24, 33, 47
                            If j = 0 Then extraversion += 1
                        Case 3, 8, 13, 17, 22, 26, 31, 35, 38, 43, 46, 52, 60, 65, 70, 74, 76, 80, 83, 84, 87, 92, 97, 100
                            neuroticism += j
                        Case 15, 23, 39, 62, 86, 98
                            mensonge += j
                        Case 4, 10, 19, 27, 32, 44, 49, 53, 57, 66, 71, 77, 82, 89, 93
                            If j = 0 Then mensonge += 1
                    End Select
                End If
            Next

            'definition des indices de gravité
            Dim stringP As String = ""
            Dim stringE As String = ""
            Dim stringN As String = ""
            Dim stringL As String = ""

            ' The scores are copied to Double so that the fractional band limits compare cleanly.
            ' For example, a whole score of 12 falls in 3.06 To 12.2, while 13 falls in > 12.2.
            Dim Psycho As Double = psychotism
            Dim Extra As Double = extraversion
            Dim Neuro As Double = neuroticism
            Dim Mens As Double = mensonge

            ' Worked example: a psychoticism score of 3 is below 3.06 for men, and the female
            ' block appends "/Dans la moyenne féminine" because 3 lies between 2.18 and 10.18.
            Select Case Psycho
                Case < 3.06
                    stringP = "Inférieur au score moyen des hommes"
                Case 3.06 To 12.2
                    stringP = "Dans la moyenne masculine"
                Case > 12.2
                    stringP = "Supérieur au score moyen des hommes"
            End Select

            ' An extraversion score of 8 lies inside the male band 6.51 to 18.51, so the text
            ' starts as the male-average label.
            Select Case Extra
                Case < 6.51
                    stringE = "Inférieur au score moyen des hommes"
                Case 6.51 To 18.51
                    stringE = "Dans la moyenne masculine"
                Case > 18.51
                    stringE = "Supérieur au score moyen des hommes"
            End Select

            Select Case Neuro
                Case < 4.73
                    stringN = "Inférieur au score moyen des hommes"
                Case 4.73 To 16.38
                    stringN = "Dans la moyenne masculine"
                Case > 16.38
                    stringN = "Supérieur au score moyen des hommes"
            End Select

            Select Case Mens
                Case < 2.82
                    stringL = "Inférieur au score moyen des hommes"
                Case 2.82 To 9.38
                    stringL = "Dans la moyenne masculine"
                Case > 9.38
                    stringL = "Supérieur au score moyen des hommes"
            End Select

            'ajout des scores des femmes
            Select Case Psycho
                ' The female verdicts are appended after a slash to the male text, so each
                ' dimension line carries both verdicts.
                Case < 2.18
                    stringP += "/Inférieur au score moyen des femmes"
                Case 2.18 To 10.18
                    stringP += "/Dans la moyenne féminine"
                Case > 10.18
                    stringP += "/Supérieur au score moyen des femmes"
            End Select

            ' Continuing the example, 8 is under 9.08, so extraversion reads "Dans la moyenne
            ' masculine/Inférieur au score moyen des femmes".
            Select Case Extra
                Case < 9.08
                    stringE += "/Inférieur au score moyen des femmes"
                Case 9.08 To 19.2
                    stringE += "/Dans la moyenne féminine"
                Case > 19.2
                    stringE += "/Supérieur au score moyen des femmes"
            End Select

            Select Case Neuro
                Case < 7.25
                    stringN += "/Inférieur au score moyen des femmes"
                Case 7.25 To 17.69
                    stringN += "/Dans la moyenne féminine"
                Case > 17.69
                    stringN += "/Supérieur au score moyen des femmes"
            End Select

            Select Case Mens
                Case < 2.91
                    stringL += "/Inférieur au score moyen des femmes"
                Case 2.91 To 10.85
                    stringL += "/Dans la moyenne féminine"
                Case > 10.85
                    stringL += "/Supérieur au score moyen des femmes"
            End Select

            ' mise en forme de la cotation
            texteRetour = "\b Questionnaire de personnalité d'Eysenck EPQ-R \b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "
            ' Each dimension line shows the raw count, the fixed ceiling and then the combined
            ' male/female verdict.
            texteRetour += "Dimension 'psychoticisme' = " + psychotism.ToString() + " sur 32 " + stringP + "\par "
            texteRetour += "Dimension 'extraversion'  = " + extraversion.ToString() + " sur 23 " + stringE + "\par "
            texteRetour += "Dimension 'neuroticisme'  = " + neuroticism.ToString() + " sur 24 " + stringN + "\par "

            texteRetour += "Dimension 'mensonge'  = " + mensonge.ToString() + " sur 21 " + stringL + "\par "

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 13 as three sums over 19 items and compares each sum with two reference
    ''' groups through pScoring.
    ''' </summary>
    Public Shared Sub ID13_E_fusion_pensee_action(dts As DataSet)
        ' #################################################################
        Console.WriteLine("Cotation de l'Echelle de fusion pensée-action (Id 13)")
        Dim InpNoQuestionnaire As Integer = 13
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim msth = 0
        Dim msth_tafw = 0
        Dim msth_misc = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' The three lists cover questions 1 to 19 once each: 12 items for the moral
                    ' scale, and 3 and 4 items for the two likelihood scales.
                    Select Case no
                        Case 1, 3, 4, 6, 8, 10, 11, 13, 15, 17, 18, 19
                            msth += j
                        Case 12, 14, 16
                            msth_tafw += j
                        Case 2, 5, 7, 9
                            msth_misc += j
                    End Select
                End If
            Next

            ' mise en forme de la cotation
            texteRetour = "\b Questionnaire de fusion pensée/action\b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "

            ' The raw sum is printed in brackets first, followed by the two pScoring verdicts.
            texteRetour += "Fusion pensée-action morale (la pensée est moralement équivalente à l'action) [" + msth.ToString() + "]\par "
            ' Worked example: msth 30 lies within 20.03 ± 13.17 (6.86 to 33.2) for the first
            ' group, but is above 12.74 ± 11.13 (upper limit 23.87) for the second.
            texteRetour += "Sujet TOC : " + pScoring(msth, 20.03, 13.17) + "\par "
            texteRetour += "Sujet Adultes : " + pScoring(msth, 12.74, 11.13) + "\par "

            texteRetour += "Fusion pensée-action croyance en l'influence de ses propres pensées sur les évènements qui nous arrivent [" + msth_tafw.ToString() + "]\par "
            texteRetour += "Sujet TOC : " + pScoring(msth_tafw, 4.77, 4.74) + "\par "
            texteRetour += "Sujet Adultes : " + pScoring(msth_tafw, 1.03, 2.14) + "\par "

            texteRetour += "Fusion pensée-action pour les autres : croyance influence de ses pensées sur les évènements du monde réel arrivant aux autres [" + msth_misc.ToString() + "]\par "
            texteRetour += "Sujet TOC : " + pScoring(msth_misc, 4.41, 3.57) + "\par "
            texteRetour += "Sujet Adultes : " + pScoring(msth_misc, 2.09, 3.42) + "\par "


            cotation = cotation & texteRetour & "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 15: 27 items fall into five dimensions, and their total is compared
    ''' with three reference groups. For each dimension, the report also lists the wording of items
    ''' answered 3 or more.
    ''' </summary>
    Public Shared Sub ID15_Q_intolerence_incertitudes(dts As DataSet)
        'Cotation questionnaire d'intolérance à l'incertitude ID15
        Dim InpNoQuestionnaire As Integer = 15
        ' These strings start empty and only grow when an item reaches 3.
        Dim texteRetour, GlobalIncer, stringinc, StringMP, StringsocImg, StringFrust, stringStress As String
        texteRetour = ""
        GlobalIncer = ""
        stringinc = ""
        StringMP = ""
        StringsocImg = ""
        StringFrust = ""
        stringStress = ""
        Dim i, j, no As Integer
        ' Integer locals start at 0, so the five sums begin empty.
        Dim refIncer, refIncerSocImg, refMP, refFrust, refStress As Integer
        Dim totalIncer As Integer

        Try
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' The dimension sizes 9, 9, 3, 3 and 3 cover questions 1 to 27 once each. With
                    ' answers up to 5, that gives the printed ceilings of 45 and 15 and the total
                    ' of 135.
                    Select Case no
                        Case 7, 8, 10, 11, 18, 19, 20, 21, 27
                            refIncer += j
                            ' An answer of 3 or more adds the item's text from ID_15_item as an
                            ' indented RTF line under its dimension.
                            If j >= 3 Then
                                stringinc += "  - " + ID_15_item(no) + "\par "
                            End If
                        Case 2, 3, 9, 13, 14, 15, 17, 22, 25
                            refIncerSocImg += j
                            If j >= 3 Then
                                StringsocImg += "  - " + ID_15_item(no) + "\par "
                            End If
                        Case 4, 16, 23
                            refMP += j
                            If j >= 3 Then
                                StringMP += "  - " + ID_15_item(no) + "\par "
                            End If
                        Case 5, 6, 26
                            refFrust += j
                            If j >= 3 Then
                                StringFrust += "  - " + ID_15_item(no) + "\par "
                            End If
                        Case 1, 12, 24
                            refStress += j
                            If j >= 3 Then
                                stringStress += "  - " + ID_15_item(no) + "\par "
                            End If
                    End Select
                End If
            Next

            ' The total is the sum of the five dimensions, which equals the sum of all 27 listed
            ' answers.
            totalIncer = refIncer + refIncerSocImg + refMP + refFrust + refStress
            texteRetour = "\b Questionnaire d'intolérance à l'incertitude\b0\par "
            texteRetour += "\b Résultat : \b0 " + GlobalIncer + "\par "

            ' Worked example: a total of 70 lies within 81.3 ± 24.5 (56.8 to 105.8) and within
            ' 65.6 ± 20.3, but is above 43.3 ± 14.5 (upper limit 57.8).
            texteRetour += "Sujet TAG : " + pScoring(totalIncer, 81.3, 24.5) + "\par "
            texteRetour += "Sujet ayant un autre trouble anxieux : " + pScoring(totalIncer, 65.6, 20.3) + "\par "
            texteRetour += "Sujet controle : " + pScoring(totalIncer, 43.3, 14.5) + "\par "
            ' The ceiling 135 is printed as fixed text.
            texteRetour += "Total : " + totalIncer.ToString() + " sur 135 (note maximale) \par \par "
            texteRetour += "==== DIMENSIONS EVALUEES ==== \par "
            ' Each dimension heading is followed directly by its list of high-scored items, so an
            ' empty list leaves just the score line.
            texteRetour += "\b Refus de l'incertitude : \b0 " + refIncer.ToString() + "/45\par " + stringinc
            texteRetour += "\b Incertitude donne une mauvaise image de soi : \b0 " + refIncerSocImg.ToString() + "/45\par " + StringsocImg
            texteRetour += "\b La frustration est liée aux situations ambigües : \b0 " + refMP.ToString() + "/15\par " + StringMP
            texteRetour += "\b L'incertitude donne un stress : \b0 " + refFrust.ToString() + "/15\par " + StringFrust
            texteRetour += "\b L'incertitude empêche l'action : \b0 " + refStress.ToString() + "/15\par " + stringStress

            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 16: 25 items are split five per belief, each belief is printed out of
    ''' 25, and the wording of items answered 3 or more is listed under it.
    ''' </summary>
    Public Shared Sub ID16_Pourquoi_inquiete(dts As DataSet)
        ' #################################################################
        Console.WriteLine("Cotation de Pourquoi s'inquiéter ? (Id 16)")
        Dim InpNoQuestionnaire As Integer = 16
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim Motivationcrt = 0
        Dim ResolutionPbscrt = 0
        Dim PrevcrtEmco = 0
        Dim PenseeMagicocrt = 0
        Dim PersonnalCrt = 0
        ' These strings start as Nothing. VB string concatenation treats Nothing as empty, so a
        ' belief with no item at 3 or more prints only its score line.
        Dim strMotiv, strRes, strPrev, strPensM, strPers As String

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' The five lists cover questions 1 to 25 once each, so every answer feeds
                    ' exactly one belief.
                    Select Case no
                        Case 8, 15, 16, 18, 19
                            Motivationcrt += j
                            ' The threshold of 3 matches the one used in ID15, and items are
                            ' listed in question order.
                            If j >= 3 Then
                                strMotiv += "  - " + ID_16_item(no) + "\par "
                            End If
                        Case 3, 5, 9, 14, 21
                            ResolutionPbscrt += j
                            If j >= 3 Then
                                strRes += "  - " + ID_16_item(no) + "\par "
                            End If
                        Case 2, 4, 13, 22, 23
                            PrevcrtEmco += j
                            If j >= 3 Then
                                strPrev += "  - " + ID_16_item(no) + "\par "
                            End If
                        Case 6, 11, 17, 20, 24
                            PenseeMagicocrt += j
                            If j >= 3 Then
                                strPensM += "  - " + ID_16_item(no) + "\par "
                            End If
                        Case 1, 7, 10, 12, 25
                            PersonnalCrt += j
                            If j >= 3 Then
                                strPers += "  - " + ID_16_item(no) + "\par "
                            End If
                    End Select
                End If
            Next

            ' The total is the sum of the five beliefs. For example, belief sums of 12, 10, 15, 8
            ' and 9 give 54 out of the printed 125.
            Dim total As Integer = Motivationcrt + ResolutionPbscrt + PrevcrtEmco + PenseeMagicocrt + PersonnalCrt
            ' mise en forme de la cotation
            texteRetour = "\b Pourquoi s'inquiéter ?\b0\par "

            ' The total is printed without any cut-off label; only the per-belief scores follow.
            texteRetour += "\b Résultat : \b0 " + total.ToString() + " sur 125 (note maximale) \par \par "
            texteRetour += "==== DIMENSIONS EVALUEES ==== \par "
            texteRetour += "\b Motivation ou croyance que l'inquiétude est utile puisqu'elle stimule la personne et l'incite à agir : \b0 " + Motivationcrt.ToString() + "/25\par " + strMotiv

            texteRetour += "\b Résolution de problème ou croyance que l'inquiétude aide à résoudre les problèmes : \b0 " + ResolutionPbscrt.ToString() + "/25\par " + strRes

            texteRetour += "\b Prévention d'émotions négatives ou la croyance que l'inquiétude permet d'être mieux préparé à affronter les conséquences émotionnelles qu'engendredrait une situation imprévue : \b0 " + PrevcrtEmco.ToString() + "/25\par " + strPrev

            texteRetour += "\b Pensée magique ou croyance que l'inquiétude est un acte mental qui affecte les évènements : \b0 " + PenseeMagicocrt.ToString() + "/25\par " + strPensM

            texteRetour += "\b Personnalité ou croyance que l'inquiétude représente un trait positif de la personnalité : \b0 " + PersonnalCrt.ToString() + "/25\par " + strPers

            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 26 as one total in which five items are reversed through inverse, then
    ''' classifies the subject on a cut-off of 61.
    ''' </summary>
    Public Shared Sub ID26_alexithymie(dts As DataSet)
        ' ############################################
        Console.WriteLine("cotation de l'Echelle d'alexithymie de Toronto (Id 26)")

        Dim InpNoQuestionnaire As Integer = 26
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim T26 = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' Items 4, 5, 10, 18 and 19 are reversed, so an answer of 2 counts 4. Every
                    ' other question number adds its raw answer, including any number beyond the
                    ' listed items.
                    Select Case no
                        Case 4, 5, 10, 18, 19
                            ' inverse returns 0 for values outside 1 to 5, so such an answer adds
                            ' nothing on a reversed item.
                            T26 += inverse(j)
                        Case Else
                            T26 += j
                    End Select
                End If
            Next

            ' mise en forme de la cotation
            texteRetour = "\b Echelle d'alexithymie de Toronto\b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "
            texteRetour += "Score total : " + T26.ToString() + "\par "

            ' A total of 61 or more gives the alexithymic label; 60 does not.
            If (T26 >= 61) Then
                texteRetour += "Sujet alexithymique\par "
            Else
                texteRetour += "Sujet non alexithymique\par "
            End If

            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 27 into five 8-item scales, each mixing direct and reversed items. Each
    ''' scale is printed beside a fixed reference mean and deviation.
    ''' </summary>
    Public Shared Sub ID27_BVAQ(dts As DataSet)
        'Cotation : questionnaire d'alexithymie ID27
        ' #################################################################
        Console.WriteLine("Cotation du BVAQ (Id 27)")
        Dim InpNoQuestionnaire As Integer = 27
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim Verbalisation = 0
        Dim VieFantasmatique = 0
        Dim IdentifierEmotions = 0
        Dim ExcitabiliteEmo = 0
        Dim AnalyseEmotions = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' Each scale takes 8 items; verbalisation, for example, uses 6, 16, 26 and 31
                    ' directly and 1, 11, 21 and 36 reversed. The ten lists together cover
                    ' questions 1 to 40 once each.
                    Select Case no
                        ' Reversal goes through inverse, so answers 1 to 5 count 5 to 1 and
                        ' anything else counts 0.
                        Case 1, 11, 21, 36
                            Verbalisation += inverse(j)
                        Case 6, 16, 26, 31
                            Verbalisation += j
                        Case 7, 17
                            VieFantasmatique += inverse(j)
                        Case 2, 12, 22, 27, 32, 37
                            VieFantasmatique += j
                        Case 3, 13, 28, 38
                            IdentifierEmotions += j
                        Case 8, 18, 23, 33
                            IdentifierEmotions += inverse(j)
                        Case 4, 9, 24, 34
                            ExcitabiliteEmo += inverse(j)
                        Case 14, 19, 29, 39
                            ExcitabiliteEmo += j
                        Case 5, 10, 20, 25, 30, 40
                            AnalyseEmotions += j
                        Case 15, 35
                            AnalyseEmotions += inverse(j)
                    End Select
                End If
            Next


            ' mise en forme de la cotation
            texteRetour = "\b Questionnaire d'alexithymie BVAQ\b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "


            ' The m= figures and bracketed deviations are printed as fixed text. No comparison is
            ' made, unlike in the pScoring-based reports.
            texteRetour += "Echelle de verbalisation : " + Verbalisation.ToString() + " m=22.71 (7.50) \par "
            texteRetour += "Echelle de la vie fantasmatique : " + VieFantasmatique.ToString() + " m=15.64 (6.38) \par "
            texteRetour += "Echelle d'identification de ses émotions : " + IdentifierEmotions.ToString() + " m=18.54 (6.02) \par "
            texteRetour += "Echelle d'excitabilité émotionnelle : " + ExcitabiliteEmo.ToString() + " m=16.77 (4.78) \par "
            texteRetour += "Echelle d'analyse de ses émotions : " + AnalyseEmotions.ToString() + " m=13.37 (4.08) \par "
            ' The total is the sum of the five scales, printed against its own fixed reference.
            Dim total As Integer = Verbalisation + VieFantasmatique + IdentifierEmotions + ExcitabiliteEmo + AnalyseEmotions
            texteRetour += "Total : " + total.ToString() + " m=87.03 (15.81) \par"

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 30 as a single total after reversing 15 items on a 1 to 6 scale. It
    ''' then names every reference group whose range contains the total.
    ''' </summary>
    Public Shared Sub ID30_Inventaire_estime_de_soi_sociale(dts As DataSet)
        'Cotation d'inventaire d'estime de soi sociale id30
        Dim InpNoQuestionnaire As Integer = 30
        Dim texteRetour, groupe As String
        texteRetour = ""
        Dim parag As String = ""
        Dim i, j, no As Integer

        Dim Te As Integer = 0

        Try
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Select Case no
                        ' Reversal maps j to 7 - j (1 and 6 swap, 2 and 5, 3 and 4); any other
                        ' value passes unchanged.
                        Case 1, 2, 9, 10, 11, 14, 16, 18, 19, 20, 21, 23, 26, 29, 30
                            If j = 1 Then
                                j = 6
                            ElseIf j = 2 Then
                                j = 5
                            ElseIf j = 3 Then
                                j = 4
                            ElseIf j = 4 Then
                                j = 3
                            ElseIf j = 5 Then
                                j = 2
                            ElseIf j = 6 Then
                                j = 1
                            End If
                    End Select
                    ' Every row of the questionnaire is added, reversed or not.
                    Te += j
                End If
            Next

            groupe = ""
            ' The ranges overlap, so one score can collect several labels. For example, 90 gives
            ' "Phobies sociale & Personnalité évitante", 110 gives "Phobies sociale & Estime de
            ' soi 'normale'", and 64 gives only " & Personnalité évitante".
            If Te > 66.17 And Te < 113.19 Then groupe = "Phobies sociale"
            If Te > 61.4 And Te < 100.1 Then groupe += " & Personnalité évitante"
            If Te > 109 Then groupe += " & Estime de soi 'normale'"
            ' Only when no range matched, as with 50 or 60, is the empty string replaced by the
            ' fallback text.
            If groupe = "" Then groupe = "[n'entre dans aucun groupe :-(]"
            texteRetour = "\b Inventaire d'estime de soi\b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "
            ' The score and group text go on one line after the empty result label.
            texteRetour += "Score = " + Te.ToString() + " " + groupe + "\par "

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 36 into five drinking-habit sums over 45 items, then flags a total
    ''' above 24.
    ''' </summary>
    Public Shared Sub ID36_Prise_de_boisson(dts As DataSet)
        ' ###############################################
        Console.WriteLine("Cotation du questionnaire de prise de boisson alcoolisée (Id 36)")

        Dim InpNoQuestionnaire As Integer = 36
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim PAA_social = 0
        Dim PAA_gout = 0
        Dim PAA_affect = 0
        Dim PAA_stimul = 0
        Dim PhDep = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' The list sizes are 8, 8, 17, 9 and 3, covering questions 1 to 45 once each.
                    ' The printed ceilings 24, 24, 51, 27 and 9 are three points per item.
                    Select Case no
                        Case 1, 8, 13, 17, 23, 31, 33, 35
                            PAA_social += j
                        Case 3, 4, 5, 6, 9, 16, 20, 32
                            PAA_gout += j
                        Case 2, 10, 11, 14, 15, 18, 21, 24, 26, 28, 36, 37, 40, 41, 42, 44, 45
                            PAA_affect += j
                        Case 7, 19, 22, 25, 27, 29, 30, 38, 43
                            PAA_stimul += j
                        Case 12, 34, 39
                            PhDep += j
                    End Select
                End If
            Next

            ' Potentiel sujet à problème si score >24
            Dim paaTotal As Integer = PAA_social + PAA_gout + PAA_affect + PAA_stimul + PhDep
            Dim stringPb As String
            ' A total of 25 is the first one flagged; 24 still reads as "Sujet sain".
            If paaTotal > 24 Then
                stringPb = "Problème de boisson"

            Else
                stringPb = "Sujet sain"
            End If

            ' mise en forme de la cotation


            texteRetour = "\b Questionnaire de prise de boisson alcoolisée\b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "

            texteRetour += "Score total : " + paaTotal.ToString() + " " + stringPb + "\par "
            texteRetour += "Habitude de boisson : \par "
            ' Each sub-score is printed against its fixed ceiling after the total.
            texteRetour += "par contact sociale : " + PAA_social.ToString() + "/24\par "
            texteRetour += "par gout, par habitude : " + PAA_gout.ToString() + "/24\par "
            texteRetour += "pour combattre affects négatifs : " + PAA_affect.ToString() + "/51\par "
            texteRetour += "Recherche d'effet stimulant : " + PAA_stimul.ToString() + "/27\par "
            texteRetour += "par pharmacodépendance : " + PhDep.ToString() + "/9\par "


            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 37 by turning each answer into 0 to 3 points, with six items counted in
    ''' the opposite direction. It then applies a cut-off of 16 and two pScoring comparisons.
    ''' </summary>
    Public Shared Sub ID37_autoevaluation_anorexie(dts As DataSet)
        'Cotation de l'échelle d'autoevaluation de l'anorexie
        ' ######################################################
        Console.WriteLine("Cotation de l'échelle d'auto-évaluation de l'anorexie mentale (Id 37)")
        Dim InpNoQuestionnaire As Integer = 37
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no, Juge_Anor As Integer

        ' The score builds up only through the 0-to-3 point mapping below, never from the raw
        ' answers.
        Juge_Anor = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            Dim Anorexie As String

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' For items 1, 18, 19, 23, 27 and 39, low answers score: 0 gives 3, 1 gives 2
                    ' and 2 gives 1.
                    Select Case no
                        Case 1, 18, 19, 23, 27, 39
                            If j = 0 Then Juge_Anor += 3
                            If j = 1 Then Juge_Anor += 2
                            If j = 2 Then Juge_Anor += 1
                        Case Else
                            ' For every other item, high answers score: 5 gives 3, 4 gives 2 and 3
                            ' gives 1. Any other answer adds nothing.
                            If j = 5 Then Juge_Anor += 3
                            If j = 4 Then Juge_Anor += 2
                            If j = 3 Then Juge_Anor += 1
                            Exit Select
                    End Select
                End If
            Next

            ' A score of 17 is the first one labelled anorexic.
            If Juge_Anor > 16 Then
                Anorexie = "Sujet anorexique"
            Else
                Anorexie = "Sujet normale"
            End If


            ' mise en forme de la cotation
            texteRetour = "\b Echelle d'auto-évaluation de l'anorexie mentale \b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "


            texteRetour += "Score : " + Juge_Anor.ToString() + " " + Anorexie + "\par "
            ' Worked example: a score of 20 lies within 13.02 ± 8.13 (4.89 to 21.15) and also
            ' within 34.09 ± 18.2 (15.89 to 52.29), so both lines read as normal.
            texteRetour += "Sujet contrôle : " + pScoring(Juge_Anor, 13.02, 8.13) + "\par "
            texteRetour += "Sujet anorexique : " + pScoring(Juge_Anor, 34.09, 18.2) + "\par "

            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 40 into eleven subscales through coteanorexie, and rates each subscale
    ''' against its own mean and deviation with pScoring.
    ''' </summary>
    Public Shared Sub ID40_TCA(dts As DataSet)
        'Cotation des troubles du comportement alimentaires id40'
        Console.WriteLine("Cotation de l'inventaire des troubles alimentaires (Id 40)")
        Dim InpNoQuestionnaire As Integer = 40
        Dim texteRetour As String = ""
        Dim parag As String = ""
        Dim i, j, no As Integer
        ' Together the eleven lists take every question number from 1 to 91; any other number adds
        ' nothing.
        Dim MinceurN, BoulimieN, m_corpsN, InefficaciteN, PerfectionN, MefianceN, ConscienceIntN, PeurMatN As Integer
        Dim AsceseN, PulsionN, InsecuriteN As Integer

        ' Définition de variable pour les items
        MinceurN = 0
        BoulimieN = 0
        m_corpsN = 0
        InefficaciteN = 0
        PerfectionN = 0
        MefianceN = 0
        ConscienceIntN = 0
        PeurMatN = 0
        AsceseN = 0
        PulsionN = 0
        InsecuriteN = 0

        Try
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    ' The raw answer is passed on together with its question number, because
                    ' coteanorexie decides reversal from that number.
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' Eleven subscales: items 1 to 64 feed the first eight and items 65 to 91 the
                    ' last three. Every answer passes through coteanorexie with its item number,
                    ' which always returns 0 to 3.
                    Select Case no
                        Case 1, 7, 11, 16, 25, 32, 49
                            MinceurN += coteanorexie(j, no)
                        Case 4, 5, 28, 38, 46, 53, 61
                            BoulimieN += coteanorexie(j, no)
                        Case 2, 9, 12, 19, 31, 45, 55, 59, 62
                            m_corpsN += coteanorexie(j, no)
                        Case 10, 18, 20, 24, 27, 37, 41, 42, 50, 56
                            InefficaciteN += coteanorexie(j, no)
                        Case 13, 29, 36, 43, 52, 63
                            PerfectionN += coteanorexie(j, no)
                        Case 15, 17, 23, 30, 34, 54, 57
                            MefianceN += coteanorexie(j, no)
                        Case 8, 21, 26, 33, 40, 44, 47, 51, 60, 64
                            ConscienceIntN += coteanorexie(j, no)
                        Case 3, 6, 14, 22, 35, 39, 48, 58
                            PeurMatN += coteanorexie(j, no)
                        Case 66, 68, 71, 75, 78, 82, 86, 88
                            AsceseN += coteanorexie(j, no)
                        Case 65, 67, 70, 72, 74, 77, 79, 81, 83, 89, 90
                            PulsionN += coteanorexie(j, no)
                        Case 69, 73, 76, 80, 84, 87, 91
                            InsecuriteN += coteanorexie(j, no)
                    End Select
                End If
            Next

            ' mise en forme de la cotation

            texteRetour = "\b Inventaire des troubles alimentaires\b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "
            ' Worked example: a thinness score of 12 is above 5.5 ± 5.5 (0 to 11), so the line
            ' ends with the above-norm label.
            texteRetour += "Recherche de la minceur : " + MinceurN.ToString() + " " + pScoring(MinceurN, 5.5, 5.5) + " \par "
            ' A bulimia score of 0 lies within 1.2 ± 1.9 (-0.7 to 3.1) and reads as normal.
            texteRetour += "Boulimie : " + BoulimieN.ToString() + " " + pScoring(BoulimieN, 1.2, 1.9) + " \par "
            texteRetour += "Instatisfaction / son corps : " + m_corpsN.ToString() + " " + pScoring(m_corpsN, 12.2, 8.3) + " \par "
            texteRetour += "Inefficacité : " + InefficaciteN.ToString() + " " + pScoring(InefficaciteN, 2.3, 3.6) + " \par "
            texteRetour += "Perfectionnisme : " + PerfectionN.ToString() + " " + pScoring(PerfectionN, 6.2, 3.9) + " \par "
            texteRetour += "Méfiance interpersonnelle : " + MefianceN.ToString() + " " + pScoring(MefianceN, 2, 3.1) + " \par "
            texteRetour += "Conscience intéroceptive : " + ConscienceIntN.ToString() + " " + pScoring(ConscienceIntN, 3, 3.9) + " \par "
            texteRetour += "Peur de la maturité : " + PeurMatN.ToString() + " " + pScoring(PeurMatN, 2.7, 2.9) + " \par "
            texteRetour += "Ascétisme : " + AsceseN.ToString() + " " + pScoring(AsceseN, 3.4, 2.2) + " \par "
            texteRetour += "Contrôle des pulsions : " + PulsionN.ToString() + " " + pScoring(PulsionN, 2.3, 3.6) + " \par "
            texteRetour += "Insécurité sociale : " + InsecuriteN.ToString() + " " + pScoring(InsecuriteN, 3.3, 3.3) + " \par "


            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Sums every answer of questionnaire 42 into one score and names a severity band.
    ''' </summary>
    Public Shared Sub ID42_E_anxiete_sociale_liebowitz(dts As DataSet)
        ' #########################################################
        Console.WriteLine("Cotation du questionnaire des conduites interpersonnelles (phobie sociale) (Id 42)")

        Dim InpNoQuestionnaire As Integer = 42
        Dim texteRetour = ""
        Dim parag = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim singleScore = 0

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())
                    ' Every row counts, with no reversal and no subscale split.
                    singleScore += j

                End If
            Next

            'definition des indices de gravité
            Dim phobieTXT As String = ""
            ' For whole scores the bands are contiguous: 55 is normal, 56 to 65 moderate, 66 to 80
            ' marked, 81 to 95 severe, and 96 or more very severe.
            Select Case singleScore
                Case < 56
                    phobieTXT = "sujet normal"
                Case 56 To 65
                    phobieTXT = "Phobie sociale modérée"
                Case 66 To 80
                    phobieTXT = "Phobie sociale marquée"
                Case 81 To 95
                    phobieTXT = "Phobie sociale sévère"
                Case > 95
                    phobieTXT = "Phobie sociale très sévère"
            End Select


            ' mise en forme de la cotation
            texteRetour = "\b Echelle d'anxiété sociale de Liebowitz - LSAS \b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "
            texteRetour += "Score : " + singleScore.ToString() + " " + phobieTXT + "\par "

            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 43 into four subscales. Questions in none of the lists are skipped, so
    ''' only the four subscales make up the total.
    ''' </summary>
    Public Shared Sub ID43_padoue(dts As DataSet)
        'cotation de l'inventaire de padoue id 43
        Console.WriteLine("Cotation de l'inventaire de Padoue (Id 43)")
        Dim InpNoQuestionnaire As Integer = 43
        Dim texteRetour As String = ""
        Dim parag As String = ""
        Dim i, j, no As Integer
        Dim ControleCrtlN, ContaminationN, VerificationN, InquietudeN As Integer

        ControleCrtlN = 0
        ContaminationN = 0
        VerificationN = 0
        InquietudeN = 0

        Try
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                    ' The lists hold 17, 11, 8 and 7 items; the printed ceilings 68, 44, 32 and 28
                    ' are four points per item.
                    Select Case no
                        Case 11, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 43, 44, 59
                            ControleCrtlN += j
                        Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 60
                            ContaminationN += j
                        Case 18, 19, 20, 21, 22, 23, 24, 25
                            VerificationN += j
                        Case 46, 47, 49, 53, 54, 55, 57
                            InquietudeN += j
                    End Select
                End If
            Next
            ' The total is the sum of the four subscales, not of every row read.
            Dim padoueTotal As Integer = ControleCrtlN + ContaminationN + VerificationN + InquietudeN
            Dim sH, sF As String
            ' The cut-offs differ by sex. A total of 49 to 66 reads as OCD for a man but normal
            ' for a woman, and 67 or more reads as OCD for both.
            If padoueTotal > 48 Then
                sH = "Pour un homme, sujet T.O.C."
            Else
                sH = "sujet normal pour un homme"
            End If

            If padoueTotal > 66 Then
                sF = "Pour une femme, sujet T.O.C."
            Else
                sF = "sujet normal pour une femme"
            End If
            ' mise en forme de la cotation
            texteRetour = "\b Inventaire de Padoue\b0\par "
            texteRetour += "\b Résultat : \b0 " + parag + "\par "

            texteRetour += "Score total : " & padoueTotal.ToString() & " " + sH + "\par "
            texteRetour += sF + "\par "

            texteRetour += "Sous dimensions : \par "
            ' The sub-dimension ceilings are fixed text, printed after the two verdict lines.
            texteRetour += "Controle affaibli sur les conduites mentales : " & ControleCrtlN.ToString() & " /68 \par "
            texteRetour += "Contamination : " & ContaminationN.ToString() & "/44 \par "
            texteRetour += "Vérification : " & VerificationN.ToString() & "/32 \par "
            texteRetour += "Inquiétude sur le controle moteur : " & InquietudeN.ToString() & "/28 \par "

            cotation = cotation + texteRetour + "\par\par "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 44 by giving one point per item whose answer matches its keyed
    ''' direction, for a total from 0 to 20.
    ''' </summary>
    Public Shared Sub ID44_h(dts As DataSet)
        ' #################################################################
        Console.WriteLine("nom du questionnaire Id_form --> (Id 44)")
        Dim InpNoQuestionnaire As Integer = 44
        Dim texteRetour = ""
        Dim i, j, no As Integer

        'variable pour les items
        Dim h_score As Integer

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur

                    ' The first list scores on an answer of 1 and the second on an answer of 0.
                    ' The two lists cover questions 1 to 20 once each, which keeps the total
                    ' within the printed range.
                    Select Case no
                        Case 2, 4, 7, 9, 11, 12, 14, 16, 17, 18, 20
                            If j = 1 Then h_score += 1
                        Case 1, 3, 5, 6, 8, 10, 13, 15, 19
                            If j = 0 Then h_score += 1
                    End Select
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())
                End If
            Next

            ' mise en forme de la cotation
            texteRetour = "\b Echelle du désespoir, H\b0\par\par  "
            ' The total is printed without a cut-off; the explanatory text that follows describes
            ' how to read it.
            texteRetour += "Résultat : " + h_score.ToString() + "\par\par "
            texteRetour += "L'étendu de l'échelle va de 0 à 20. Plus la note est élevée, plus le pessimiste (vue négative du futur dans la triade de Beck) est grand et plus le risque suicidaire est élevé."
            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 45: it computes ten symptom means and three global indices, plus a T
    ''' score for each mean from fixed reference means and deviations. Each line is bolded or
    ''' coloured by miseEnForme according to its T score.
    ''' </summary>
    Public Shared Sub ID45_scl90R(dts As DataSet)
        'questionnaire du scl90R id 45
        Console.WriteLine("SCL90-R Id_form --> (Id 45)")

        Dim InpNoQuestionnaire As Integer = 45
        Dim texteRetour = ""
        Dim parag = ""
        ' The factor sums are Doubles, so dividing them by their item counts later keeps the
        ' fractions.
        Dim SOM As Double = 0
        Dim OC As Double = 0
        Dim INSs As Double = 0
        Dim DEP As Double = 0
        Dim ANXs As Double = 0
        Dim HOS As Double = 0
        Dim PHAs As Double = 0
        Dim PARs As Double = 0
        Dim PSYs As Double = 0
        Dim ADDs As Double = 0

        ' These two counters take every row, so they describe the whole questionnaire rather than
        ' any one factor.
        Dim TOTAL As Integer = 0
        Dim positif_items As Integer = 0
        ' GSI is the mean answer over 90 items.
        Dim GSI As Double = 0 'Global Severity Index
        Dim PSDI As Double = 0 'Positif Symptom Distress Index
        Dim PDTS As Double = 0

        Dim T_SOM As Double = 0
        Dim T_OC As Double = 0
        Dim T_INS As Double = 0
        Dim T_DEP As Double = 0
        Dim T_ANX As Double = 0
        Dim T_HOS As Double = 0
        Dim T_PHP As Double = 0
        Dim T_PAR As Double = 0
        Dim T_PSY As Double = 0
        Dim T_ADD As Double = 0
        ' Ends each factor line, resetting the colour to 0 and switching bold off, so the prefix
        ' from miseEnForme applies to that line only.
        Dim retourL As String = "\cf0\b0\par "

        Try
            Dim i, j, no As Integer
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur

                    ' Every row counts toward TOTAL and toward the nonzero-answer count, whether
                    ' or not its question number is in a factor list.
                    TOTAL += j 'somme de tous les items
                    If j <> 0 Then positif_items += 1

                    ' The ten lists cover questions 1 to 90 once each. Their sizes, 12, 10, 9, 13,
                    ' 10, 6, 7, 6, 10 and 7, match the divisors used for the means below.
                    Select Case no
                        Case 1, 4, 12, 27, 40, 42, 48, 49, 52, 53, 56, 58
                            SOM += j
                            ' Only somatisation answers are echoed to the console.
                            Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())
                        Case 3, 9, 10, 28, 38, 45, 46, 51, 55, 65
                            OC += j
                        Case 6, 21, 34, 36, 37, 41, 61, 69, 73
                            INSs += j
                        Case 5, 14, 15, 20, 22, 26, 29, 30, 31, 32, 54, 71, 79
                            DEP += j
                        Case 2, 17, 23, 33, 39, 57, 72, 78, 80, 86
                            ANXs += j
                        Case 11, 24, 63, 67, 74, 81
                            HOS += j
                        Case 13, 25, 47, 50, 70, 75, 82
                            PHAs += j
                        Case 8, 18, 43, 68, 76, 83
                            PARs += j
                        Case 7, 16, 35, 62, 77, 84, 85, 87, 88, 90
                            PSYs += j
                        Case 19, 44, 59, 60, 64, 66, 89
                            ADDs += j
                    End Select
                End If
            Next

            ' Mise en forme des scores GSI, PSDI et POSsymptemTotal
            GSI = TOTAL / 90
            ' GSI divides by a fixed 90 whatever the number of rows read. If no answer is nonzero,
            ' positif_items is 0 and this Double division gives NaN instead of throwing; the
            ' report then prints that value.
            PSDI = TOTAL / positif_items
            ' T = (value - reference mean) / reference deviation * 10 + 50. For a GSI of 0.68 that
            ' is (0.68 - 0.29) / 0.39 * 10 + 50 = 60.
            PDTS = (GSI - 0.29)
            PDTS /= 0.39
            PDTS *= 10
            PDTS += 50

            ' Each sum becomes a mean by dividing by its factor's item count. With answers from 0
            ' to 4, as the header states, every mean lies between 0 and 4.
            SOM /= 12
            OC /= 10
            INSs /= 9
            DEP /= 13
            ANXs /= 10
            HOS /= 6
            PHAs /= 7
            PARs /= 6
            PSYs /= 10
            ADDs /= 7

            'somatisation
            'extraction d'indice de gravité

            'SOMatisation
            T_SOM = (SOM - 0.36)
            ' Worked example: 24 points over 12 somatisation items give a mean of 2.0, and (2.0 -
            ' 0.36) / 0.42 * 10 + 50 ≈ 89.0, which miseEnForme marks with the strongest prefix.
            T_SOM /= 0.42
            T_SOM *= 10
            T_SOM += 50

            'OC
            T_OC = (OC - 0.39)
            T_OC /= 0.45
            T_OC *= 10
            T_OC += 50

            'INS
            T_INS = (INSs - 0.29)
            T_INS /= 0.39
            T_INS *= 10
            T_INS += 50

            'DEP
            T_DEP = (DEP - 0.36)
            T_DEP /= 0.44
            T_DEP *= 10
            T_DEP += 50

            'ANX
            T_ANX = (ANXs - 0.3)
            T_ANX /= 0.37
            T_ANX *= 10
            T_ANX += 50

            'HOS
            T_HOS = (HOS - 0.3)
            T_HOS /= 0.4
            T_HOS *= 10
            T_HOS += 50

            'PHA
            T_PHP = (PHAs - 0.13)
            T_PHP /= 0.31
            T_PHP *= 10
            T_PHP += 50

            'PAR
            T_PAR = (PARs - 0.34)
            T_PAR /= 0.44
            T_PAR *= 10
            T_PAR += 50

            'PSY
            T_PSY = (PSYs - 0.14)
            T_PSY /= 0.25
            T_PSY *= 10
            T_PSY += 50

            'ADD
            T_ADD = (ADDs - 0.29)
            T_ADD /= 0.39
            T_ADD *= 10
            T_ADD += 50


            ' mise en forme de la cotation
            texteRetour = "\b Résultat du Symptom check-list SCL-90R \b0\par\par "
            texteRetour += "Scores aux facteurs suivants. Le score de chaque facteur est la moyenne sur une échelle de 0 à 4 " &
                "(allant de 'non pas du tout' à 'oui extrêmement'). Le score T indique la probabilité d'une déviation pathologique" &
                " à partir de T>=65, certaine si T>=70 pour une population adulte (basé sur la population US). \par\par "

            ' Means print with three decimals and T scores with one. Each line opens with the
            ' miseEnForme prefix for its own T score and closes with retourL.
            texteRetour += miseEnForme(T_SOM) + "Somatisation : m = " + String.Format("{0:0.000}", SOM) + " / T_SOM = " + String.Format("{0:0.0}", T_SOM) + retourL
            texteRetour += miseEnForme(T_OC) + "Symptômes obsessionnels : m = " + String.Format("{0:0.000}", OC) + " / T_OC = " + String.Format("{0:0.0}", T_OC) + retourL
            texteRetour += miseEnForme(T_INS) + "Sensitivité interpersonnelle ou vulnérabilité : " + String.Format("{0:0.000}", INSs) + " / T_INS = " + String.Format("{0:0.0}", T_INS) + retourL
            texteRetour += miseEnForme(T_DEP) + "Dépression : " + String.Format("{0:0.000}", DEP) + " / T_DEP = " + String.Format("{0:0.0}", T_DEP) + retourL
            texteRetour += miseEnForme(T_ANX) + "Anxiété : " + String.Format("{0:0.000}", ANXs) + " / T_ANX = " + String.Format("{0:0.0}", T_ANX) + retourL
            texteRetour += miseEnForme(T_HOS) + "Hostilité : " + String.Format("{0:0.000}", HOS) + " / T_HOS = " + String.Format("{0:0.0}", T_HOS) + retourL
            texteRetour += miseEnForme(T_PHP) + "Phobies : " + String.Format("{0:0.000}", PHAs) + " / T_PHP = " + String.Format("{0:0.0}", T_PHP) + retourL
            texteRetour += miseEnForme(T_PAR) + "Traits paranoïaque : " + String.Format("{0:0.000}", PARs) + " / T_PAR = " + String.Format("{0:0.0}", T_PAR) + retourL
            texteRetour += miseEnForme(T_PSY) + "Traits psychotiques : " + String.Format("{0:0.000}", PSYs) + " / T_PSY = " + String.Format("{0:0.0}", T_PSY) + retourL
            texteRetour += miseEnForme(T_ADD) + "Symptômes divers : " + String.Format("{0:0.000}", ADDs) + " / T_ADD = " + String.Format("{0:0.0}", T_ADD) + retourL
            texteRetour += "\par Indices globaux de gravité :\par "
            texteRetour += "G.S.I. : Score de gravité globale : " + String.Format("{0:0.0}", GSI) + " / T_GSI = " + String.Format("{0:0.0}", PDTS) + "\par "
            ' positif_items is an Integer formatted with one decimal, so 37 prints as 37.0.
            texteRetour += "P.S.T. : Diversité des symptômes : " + String.Format("{0:0.0}", positif_items) + "\par "
            texteRetour += "P.S.D.I. : Degré de malaise : " + String.Format("{0:0.0}", PSDI) + "\par "
            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Scores questionnaire 46, expecting answers from -3 to +3 (30 items give the printed -90 to
    ''' +90). It negates 17 items, lists items answered at an extreme, and places the total in one
    ''' of four bands.
    ''' </summary>
    Public Shared Sub ID46_rathus(dts As DataSet)
        'cotation de l'echelle de raus
        ' ############################################
        Console.WriteLine("Echelle d'affirmation de soi de Rathus Id_form --> (Id 46)")
        Dim InpNoQuestionnaire As Integer = 46

        Dim texteRetour = ""
        Dim parag = ""

        Dim Rathus As Integer = 0
        Dim strRathus As String = ""
        ' This stays empty only if no band matches the total.
        Dim rep_y_n As String = ""

        Try
            ' Calcul du No de question en référence à la ligne comportant le questionnaire voulu (je remplace le no du test par le no de ligne )
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    ' j and no are declared inside the loop, so each row starts from its own fresh
                    ' values.
                    Dim j As Integer = dts.Tables(1).Rows(i).Item(2)
                    Dim no = i + 1 - pointeur
                    'Selection de la cotation inversée, sinon la cotation est directe
                    Select Case no
                        ' For these items +3 is the passive extreme and -3 the aggressive one, so
                        ' the labels are checked on the raw answer before negation. After
                        ' negation, a higher value means more assertive on every item.
                        Case 1, 2, 4, 5, 9, 11, 12, 13, 14, 15, 16, 17, 19, 23, 24, 26, 30
                            If j = 3 Then strRathus += "[PASSIF] " + ID_46_item(no) + "\par "
                            If j = -3 Then strRathus += "[AGRESSIF] " + ID_46_item(no) + "\par "
                            ' Negation example: a raw +2 on item 1 adds -2 to Rathus, and a raw -3
                            ' adds +3.
                            j = 0 - j
                        Case Else
                            ' For the remaining items the direction is the opposite, and the
                            ' answer is added as given.
                            If j = -3 Then strRathus += "[PASSIF] " + ID_46_item(no) + "\par "
                            If j = 3 Then strRathus += "[AGRESSIF] " + ID_46_item(no) + "\par "
                    End Select
                    ' The total grows after the label check, so the listing always reflects the
                    ' stored answer.
                    Rathus += j

                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())

                End If
            Next

            ' mise en forme de la cotation
            texteRetour = "\b Echelle d'Affirmation de Soi de Rathus : \b0 \par "
            texteRetour += "\b Résultat : \b0 " + Rathus.ToString() + " (le score va de -90 à +90) "

            ' The first matching branch wins: -30 reads as phobic, -10 as anxious, 0 as normally
            ' assertive, 10 or more as well asserted.
            Select Case Rathus
                Case < -25
                    rep_y_n = " Sujet probablement phobique social"
                Case < -6
                    rep_y_n = " Sujet probablement anxieux social"
                Case < 10
                    rep_y_n = " comportement normalement affirmé"
                Case >= 10
                    rep_y_n = " comportement bien affirmé mais aussi agressif"

            End Select

            If rep_y_n <> "" Then
                texteRetour += "(" + rep_y_n + ") \par "
            End If

            texteRetour += "\par La variation du score vers -90 signifie que le sujet présente des difficultés d'affirmation de soi dans le sens de la passivité. Un score aux alentours de zéro traduit un comportement normalement affirmé. Des scores positifs sont retrouvés chez des sujets bien affirmés mais aussi agressifs. \par \par "

            ' strRathus holds only items answered at ±3, in question order, each tagged PASSIF or
            ' AGRESSIF.
            texteRetour += "Situations ayant reçues la note maximale : \par " + strRathus + "\par "

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Sums questionnaire 47, with item 14 reversed on a 1 to 8 scale, and adds a stress label for
    ''' totals above 74.
    ''' </summary>
    Shared Sub ID47_MSP25(dts As DataSet)
        ' ############################################
        Console.WriteLine("Echelle de mesure du Stress Psychologique Id_form --> (Id 47)")
        Dim InpNoQuestionnaire As Integer = 47

        Dim texteRetour = ""

        Dim MSP25 As Integer = 0

        Try
            Dim i, j, no As Integer
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    'Inversion de la cotation de l'item correspondant
                    If no = 14 Then j = Inverse_question_msp25(j)

                    ' Example: an answer of 2 on item 14 adds 7; every other item adds its raw
                    ' answer.
                    MSP25 += j
                    ' The log prints the stored answer, not the reversed value used in the sum.
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())
                End If
            Next

            ' mise en forme de la cotation
            texteRetour = "\b Echelle de mesure du stress psychologique, MSP25-A \b0\par\par  "
            texteRetour += "Résultat : " + MSP25.ToString() + " "
            ' A total of 75 to 101 is labelled probable and 102 or more certain; 74 or less gets
            ' no label.
            If MSP25 > 74 And MSP25 < 102 Then texteRetour += "(Souffre probablement de stress psychologique)"
            If MSP25 >= 102 Then texteRetour += "(Souffre certainement de stresse psychologique)"
            texteRetour += "\par\par "

            texteRetour += "L'étendu des scores va de 25 à 200, la moyenne obtenue sur un " +
                           "échantillon normatif est de 74.3 (sd = 28.4). Cette échelle peut être " +
                           "utilisée pour le dépistage d'état chronique de stress, les enquêtes générales " +
                           "de santé et de bien être au travail par exemple. La MSP 25 est considérée par " +
                           "l'Institut National de Recherche et de Sécurité pour la prévention des accidents " +
                           "du travail dans le cadre de la prévention du stress au travail."

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try

    End Sub

    ''' <summary>
    ''' Sums questionnaire 48, with seven items reversed on a 0 to 4 scale. No cut-off is applied;
    ''' only the explanatory text follows the score.
    ''' </summary>
    Shared Sub ID48_pss(dts As DataSet)
        ' ############################################
        Dim InpNoQuestionnaire As Integer = 48

        Dim texteRetour = ""

        Dim PSS As Integer = 0

        Try
            Dim i, j, no As Integer
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)


            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    'Inversion de la cotation de l'item correspondant
                    Select Case no
                        ' These items map 0 and 4, and 1 and 3, onto each other. An answer outside
                        ' 0 to 4 on these items adds 0.
                        Case 4, 5, 6, 7, 9, 10, 13
                            j = inverse_question_PSS(j)

                    End Select
                    ' All other items add their raw answer.
                    PSS += j

                    ' The log line shows the raw stored answer, not the reversed value.
                    Console.WriteLine("Score à la question " + no.ToString() + " = " + dts.Tables(1).Rows(i).Item(2).ToString())
                End If
            Next

            ' mise en forme de la cotation
            texteRetour = "\b Echelle de Stress Perçu (PSS) : \b0\par\par  "
            texteRetour += "Résultat : \b0 " + PSS.ToString() + "\par\par "
            texteRetour += "L'intervalle de notes possibles s'étent de 0 à 56. Plus le score est élevé, plus le sujet perçoit les exigences des situations comme débordant ses ressources.\par "
            texteRetour += "Cette échelle est un bon indicateur des difficultés d'ajustement des sujet face aux situations rencontrées. " &
                "Elle fait référence au modèle transactionnel de Lazarus, l'échelle peut donc être utilisée pour déterminé si le stress évalué est un facteur " &
                "causal (de vulnérabilité) des troubles du comportement ou de maladie."
            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the questionnaire 49 interview sheet. It writes criterion headers for twelve
    ''' personality types, each followed by the questions the patient answered 1, grouped into
    ''' clusters A, B and C.
    ''' </summary>
    Shared Sub ID49_SCID_II(dts As DataSet)
        Dim InpNoQuestionnaire As Integer = 49

        Dim texteRetour = ""
        Dim parag = ""
        ' The header and instructions are built before the Try, but they reach cotation only after
        ' the loop and formatting succeed.
        texteRetour = "\b Entretien clinique structuré pour les troubles de la personnalité de l'axe II du DSM IV \b0 \par "

        texteRetour += "Note : Reprendre avec le patient chaque proposition (vous avez dit que…) et cotez [ ? : si " &
            " information insuffisante ; 1 : critère absent ou fait ; 2 : non pertinent ; 3 : pertinent ou vrai]. N’hésitez pas à demander au patient de " &
            "fournir des exemples, d’investiguer. Seul les propositions cotées pertinentes ou vraies seront retenues. \par\par "

        Try
            Dim i, j, no, pointeur As Integer
            pointeur = FixNoQuestion(dts, InpNoQuestionnaire)


            ' Each criterion string opens with its bold heading and description; matching
            ' questions are appended to it as the rows are read.
            Dim critere_para, critere_schizophr, critere_schizo, critere_histri, critere_narcisi, critere_borderline,
                critere_antisocial As String
            Dim critere_eviLL, critere_depend, critere_passif, critere_obsesso, critere_depress As String

            ' The number in brackets in each heading is fixed text and is not compared with the
            ' count of listed questions.
            critere_para = "\b Critère Personnalité paranoiaque (4) : \b0 Une méfiance et une suspicion diffuses envers " &
                            "les autres, telle que les motifs s’y rapportant sont perçus comme malveillants, commençant au début de l’âge adulte " &
                            "et présent dans toutes sortes de contextes comme dans au moins quatre des cas  suivants : \par "
            critere_schizophr = "\b Critère Personnalité schizotypique (5) : \b0 Un modèle de déficience sociale et " &
                            "interpersonnelle marquée par un malaise aigu et une capacité réduite pour les relations proches avec les autres ainsi que " &
                            "des déformations cognitives ou de perception et des excentricités dans le comportement,commençant au début de l’âge adulte " &
                            "et présent dans toutes sortes de contextes comme dans au moins cinq des cas suivants : \par "
            critere_schizo = "\b Critère Personnalité schizoide (3) : \b0 Un modèle diffus de détachement des relations sociales " &
                            "et un éventail restreint de façon d’exprimer l’émotion dans les situations interpersonnelles, commençant au début de l’âge adulte et " &
                            "présent dans toutes sortes de contextes, comme dans au moins quatre (ou plus) des cas suivants \par "
            critere_histri = "\b Critère Personnalité Histrionique (5) : \b0 Un modèle diffus d’émotion excessive et recherche " &
                            "d’attirer l’attention, commençant au début de l’âge adulte et présent dans toutes sortes de contextes comme dans au moins " &
                            "cinq (ou plus) des cas suivants : \par "
            critere_narcisi = "\b Critère Personnalité Narcissisme (5) : \b0 Un modèle diffus qui consiste à se considérer comme " &
                            "quelqu’un de grandiose (dans ses fantasmes ou dans le comportement), besoin d'être admiré(e) et manque d’empathie, " &
                            "commençant au début de l’âge adulte et présent dans toutes sortes de contextes comme dans au moins cinq (ou plus) des cas " &
                            "suivants : \par "
            critere_borderline = "\b Critère Personnalité borderline (5) : \b0 Un modèle diffus d’instabilité dans des relations " &
                                 "interpersonnelles, la perception de soi, l’affectivité, l’impulsivité prononcée, commençant au début de l’âge adulte et " &
                                 "présent dans toutes sortes de contextes comme dans au moins cinq (ou plus) des cas suivants : \par "
            critere_antisocial = "\b Critère Personnalité antisociale (3) : \b0 " &
                                 "A. L’individu a au moins 18 ans. " &
                                 "B.Il n’y a pas de preuve d’un Trouble de Conduite avec des crises avant l’âge de 15 ans. \par " &
                                 "Critère C. Il y a un modèle diffus d’irrespect à l’égard de la violation des droits des autres, commençant à l’âge " &
                                 "de 15 ans, comme le montre trois (ou plus) des cas suivants (ici il faut prendre la feuille de cotation, " &
                                 "les questions ne font plus partie du  questionnaire). \par "

            critere_eviLL = "\b Critère Personnalité évitante (3) : \b0 Un modèle diffus d’inhibition sociale, le sentiment de ne pas " &
                    "être à la hauteur avec une hypersensibilité à l’appréciation négative .commençant au début de l’âge adulte et présent dans toutes " &
                    "sortes de contextes comme dans au moins quatre des cas suivants : \par "
            critere_depend = "\b Critère Personnalité dépendante (5) : \b0 Un besoin diffus et excessif, que l’on prenne soin de lui (d’elle) " &
                    "conduisant à un comportement de soumission et d'attachement et de peur de la séparation, commençant au début de l’âge adulte et présent " &
                    "dans toutes sortes de contextes comme dans au moins cinq des cas suivants : \par "
            critere_passif = "\b Critère Personnalité Passive-agressive (6) : \b0 Un modèle diffus d’attitudes négativistes et une " &
                    "résistance passive à l’exécution de tâches demandées par d’autres personnes commençant au début de l’âge adulte et présent " &
                    "dans toutes sortes de contextes comme dans au moins quatre des cas suivants : \par "
            critere_obsesso = "\b Critère Personnalité obsessionnelle compulsive : \b0 Un modèle diffus de préoccupation vis à " &
                    "vis de l’ordre, et du contrôle de l’esprit et des relations interpersonnelles, de la perfection au dépend de la " &
                    "souplesse et de l’ouverture aux autres, et de l’efficacité, commençant au début de l’âge adulte et présent dans toutes " &
                    "sortes de contextes comme dans au moins quatre des cas suivant: \par "
            critere_depress = "\b Critère Personnalité dépressive (4) : \b0 A. Un modèle diffus de perceptions dépressives commençant " &
                    "au début de l’âge adulte et présent dans toutes sortes de contextes comme dans au moins cinq des cas suivants : \par "

            ' lecture de la table des questions
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then 'extraction des questions par elimination
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur

                    ' Contiguous question ranges map to criteria in the questionnaire's own order,
                    ' avoidant first, which differs from the cluster order used when printing.
                    Select Case no
                        Case 1 To 7
                            ' item_SCID adds a line only when the answer is exactly 1, so any
                            ' other answer leaves the criterion with just its heading.
                            critere_eviLL += item_SCID(no, j)
                        Case 8 To 15
                            critere_depend += item_SCID(no, j)
                        Case 16 To 24
                            critere_obsesso += item_SCID(no, j)
                        Case 25 To 32
                            critere_passif += item_SCID(no, j)
                        Case 33 To 40
                            critere_depress += item_SCID(no, j)
                        Case 41 To 48
                            critere_para += item_SCID(no, j)
                        Case 49 To 59
                            critere_schizophr += item_SCID(no, j)
                        Case 60 To 65
                            critere_schizo += item_SCID(no, j)
                        Case 66 To 72
                            critere_histri += item_SCID(no, j)
                        Case 73 To 89
                            critere_narcisi += item_SCID(no, j)
                        Case 90 To 104
                            critere_borderline += item_SCID(no, j)
                        Case 105 To 119
                            critere_antisocial += item_SCID(no, j)

                    End Select
                End If
            Next

            ' mise en forme de la cotation
            texteRetour += "CLUSTER A \par" + critere_para + " \par " + critere_schizophr + " \par " + critere_schizo + " \par "
            ' Cluster B ends with the antisocial block. Cluster C then lists avoidant, dependent,
            ' passive-aggressive, obsessive-compulsive and depressive, in that order.
            texteRetour += "CLUSTER B \par" + critere_histri + " \par " + critere_narcisi + " \par " + critere_borderline + " \par " +
                critere_antisocial + "\par "
            texteRetour += "CLUSTER C \par" + critere_eviLL + " \par " + critere_depend + " \par " + critere_passif + " \par " + critere_obsesso + " \par " +
                critere_depress + " \par "
            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try

    End Sub

    ''' <summary>
    ''' Scores questionnaire 50: each answer becomes 0 to 3 points, with seven items scored in the
    ''' opposite direction, and the wording of every item that scores is listed in the report.
    ''' </summary>
    Shared Sub ID50_EAT(dts As DataSet)
        Dim InpNoQuestionnaire As Integer = 50

        Dim texteRetour = ""
        Dim parag = ""
        Dim TEAT As Integer = 0

        Try
            Dim i, j, no As Integer
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    ' Items 1, 18, 19, 23, 27, 34 and 39 score on low answers (0 gives 3). All
                    ' others score on high answers (5 gives 3).
                    Select Case no
                        Case 1, 18, 19, 23, 27, 34, 39
                            ' The same helper is called again for the listing test. The result is
                            ' identical, since it depends only on j.
                            TEAT += EAT_inverse(j)
                            If EAT_inverse(j) > 0 Then
                                ' EAT_item ends each text with " \par ", so the listed items stack
                                ' one per line under the closing heading.
                                parag += "- " + EAT_item(no)
                            End If
                        Case Else
                            TEAT += EAT_scoring(j)
                            If EAT_scoring(j) > 0 Then
                                parag += "- " + EAT_item(no)
                            End If
                    End Select


                End If
            Next


            texteRetour = "\b Questionnaire sur les attitudes vis à vis de la prise alimentaire (EAT) \b0\par\par  "
            texteRetour += "\b Résultat global : \b0 " + TEAT.ToString() + " / 120 \par "

            ' A total of 30 is the first one treated as suggestive. Forty items at three points
            ' each give the printed ceiling of 120.
            If TEAT > 29 Then
                texteRetour += "Le score laisse supposer un sujet anorexique (ou BED). Des investigations supplémentaires sont nécessaires. \par "
            Else
                texteRetour += "Le score correspond à une note moyenne. \par "
            End If

            texteRetour += "Le patient a répondu positivement aux propositions suivantes : \par " + parag

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try

    End Sub

    ''' <summary>
    ''' Sums questionnaire 51 into a state-anxiety score, reversing ten items on a 1 to 4 scale. No
    ''' cut-off is applied.
    ''' </summary>
    Shared Sub ID51_STAI_YA(dts As DataSet)
        Dim InpNoQuestionnaire As Integer = 51
        Dim texteRetour = ""
        Dim parag = ""
        Dim TSTAI As Integer = 0

        Try
            Dim i, j, no As Integer
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    ' The other items add their answer unchanged, so twenty answers from 1 to 4
                    ' give the printed range of 20 to 80.
                    Select Case no
                        Case 1, 2, 5, 8, 10, 11, 15, 16, 19, 20
                            ' Example: an answer of 1 on item 1 adds 4. A value outside 1 to 4
                            ' adds 0 on reversed items but is added as stored on the others.
                            TSTAI += STAI_inverse(j)
                        Case Else
                            TSTAI += j
                    End Select


                End If
            Next


            texteRetour = "\b Questionnaire évaluant l'anxiété état (actuel) \b0\par\par "

            texteRetour += "Résultat STAI Y-A : " + TSTAI.ToString() + " (score compris entre 20 et 80) \par "
            texteRetour += "Il existe des normes mais ce score défini un état actuel. " &
                "Le questionnaire devra être repassé dans quelques semaines. Ce résultat peut être compaté au questionnaire " &
                "Y-B (anxiété trait). \par "

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ''' <summary>
    ''' Sums questionnaire 52 into a trait-anxiety score, with nine items reversed through
    ''' STAI_inverse; like ID51, it applies no cut-off.
    ''' </summary>
    Shared Sub ID52_STAI_YB(dts As DataSet)
        Dim InpNoQuestionnaire As Integer = 52
        Dim texteRetour = ""
        Dim parag = ""
        Dim TSTAI As Integer = 0

        Try
            Dim i, j, no As Integer
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur
                    ' The reversed set differs from ID51's: here it is items 1, 3, 6, 7, 10, 13,
                    ' 14, 16 and 19.
                    Select Case no
                        Case 1, 3, 6, 7, 10, 13, 14, 16, 19
                            ' Example: an answer of 2 on item 3 adds 3.
                            TSTAI += STAI_inverse(j)

                        Case Else
                            TSTAI += j

                    End Select


                End If
            Next


            texteRetour = "\b Questionnaire évaluant l'anxiété trait (en général) \b0\par\par "

            texteRetour += "Résultat STAI Y-B : " + TSTAI.ToString() + " (score compris entre 20 et 80) \par "
            texteRetour += "Ce score peut-être comparé à l'anxiété état de la version YA. \par "

            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub


    ''' <summary>
    ''' Sums all answers of questionnaire 53 and flags a total of 7 or more as suggesting
    ''' depression.
    ''' </summary>
    Shared Sub ID53_QD2A(dts As DataSet)
        Dim InpNoQuestionnaire As Integer = 53
        Dim texteRetour = ""
        Dim parag = ""
        Dim TD2A As Integer = 0

        Try
            Dim i, j, no As Integer
            Dim pointeur As Integer = FixNoQuestion(dts, InpNoQuestionnaire)
            For i = 0 To (dts.Tables(1).Rows.Count - 1) Step 1
                If (dts.Tables(1).Rows(i).Item(0).ToString() = InpNoQuestionnaire) Then
                    j = dts.Tables(1).Rows(i).Item(2)
                    no = i + 1 - pointeur

                    ' Every row adds its raw answer; there is no reversal and no subscale.
                    TD2A += j
                End If
            Next


            texteRetour = "\b Instrument d'auto-évaluation des états dépressifs. " &
                "Ce questionnaire permet de détecter des sujets déprimés dans la population générale. " &
                "\b0\par\par "

            texteRetour += "\b Résultat : \b0 " + TD2A.ToString() + " / 13 \par "
            ' A total of 6 reads as no depressive state and 7 as one; the /13 ceiling is fixed
            ' text.
            If TD2A >= 7 Then
                texteRetour += "Les résultats suggèrent un diagnostic clinique d'état dépressif. \par"
            Else
                texteRetour += "Les résultats ne suggèrent pas d'état dépressif. \par"
            End If


            cotation = cotation + texteRetour + "\par\par"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur dans le questionnaire " & InpNoQuestionnaire)
        End Try
    End Sub

    ' ########################################################
    ' ########### déclaration des fonctions
    ' Retour sur des fonctions utilisées dans le code précédent pour simplifier la lisibilité
    ' Ainsi, lorsque dans un questionnaire par example, il existe 3 résultats, soit un résultat différents par intervalle de valeurs,
    ' alors, les conditions sont mises en forme par ce bout de code placé hors des fonctions Sub et  Shared

    Public Shared Function pScoring(valeur As Integer, moyenne As Double, ecart As Double) As String
        'Pb de sources multiples lorsque la fonction est dans une librairie partagée et utilisée dans le programme d'origine

        Dim index As Double
        ' The score is copied to Double so it compares directly with fractional norms.
        index = valeur

        ' The normal band is inclusive: mean ± deviation. For 4.77 ± 4.74 it runs from 0.03 to
        ' 9.51, so 0 reads as below and 10 as above.
        If (index >= moyenne - ecart And index <= moyenne + ecart) Then
            pScoring = "[Dans la normale]"
        ElseIf (valeur > moyenne + ecart) Then
            pScoring = "[Au dessus de la norme]"
        ElseIf (valeur < moyenne + ecart) Then
            pScoring = "[En dessous de la norme]"
        Else
            pScoring = "[BUG]"
        End If
        Return pScoring
    End Function

    ''' <summary>
    ''' Reverses a 1 to 5 answer (1 and 5 swap, 2 and 4 swap, 3 stays). Any other value returns 0,
    ''' because the Integer result starts at 0.
    ''' </summary>
    Shared Function inverse(score As Integer) As Integer
        Dim inverseScore As Integer
        If score = 5 Then inverseScore = 1
        If score = 4 Then inverseScore = 2
        If score = 3 Then inverseScore = 3
        If score = 2 Then inverseScore = 4
        If score = 1 Then inverseScore = 5
        Return inverseScore
    End Function

    ''' <summary>
    ''' Reverses a 1 to 4 answer (1 and 4 swap, 2 and 3 swap). Any other value returns 0.
    ''' </summary>
    Shared Function STAI_inverse(score As Integer) As Integer
        Dim inverseScore As Integer
        If score = 4 Then inverseScore = 1
        If score = 3 Then inverseScore = 2
        If score = 2 Then inverseScore = 3
        If score = 1 Then inverseScore = 4
        Return inverseScore
    End Function

    ''' <summary>
    ''' Scores the low end of a 0 to 5 answer: 0 gives 3, 1 gives 2, 2 gives 1. Answers 3 to 5, and
    ''' any other value, give 0.
    ''' </summary>
    Shared Function EAT_inverse(score As Integer) As Integer
        Dim inverseScore As Integer
        If score = 0 Then inverseScore = 3
        If score = 1 Then inverseScore = 2
        If score = 2 Then inverseScore = 1
        If score = 3 Then inverseScore = 0
        If score = 4 Then inverseScore = 0
        If score = 5 Then inverseScore = 0
        Return inverseScore
    End Function

    ''' <summary>
    ''' Scores the high end of a 0 to 5 answer: 5 gives 3, 4 gives 2, 3 gives 1. Answers 0 to 2, and
    ''' any other value, give 0.
    ''' </summary>
    Shared Function EAT_scoring(score As Integer) As Integer
        Dim directscore As Integer

        If score = 5 Then directscore = 3
        If score = 4 Then directscore = 2
        If score = 3 Then directscore = 1
        If score = 2 Then directscore = 0
        If score = 1 Then directscore = 0
        If score = 0 Then directscore = 0
        Return directscore
    End Function

    ''' <summary>
    ''' Turns a 0 to 5 answer into 0 to 3 points. It first reverses the answer for the listed item
    ''' numbers, then counts the low end as the scoring side.
    ''' </summary>
    Shared Function coteanorexie(score As Integer, no As Integer) As Integer
        ' Reversed items (by item number): the 0 to 5 answer is turned around, 5 to 0.
        Select Case no
            Case 1, 12, 15, 17, 19, 20, 22, 23, 26, 30, 31, 37, 39, 42, 50, 55, 57, 58, 62, 69, 71, 73, 76, 80, 89, 91
                score = 5 - score
        End Select

        ' Example: answer 0 on item 2 gives 3. Answer 0 on item 1 becomes 5 and gives 0, and
        ' answer 4 on item 1 becomes 1 and gives 2. Any value after reversal other than 0 to 2,
        ' negatives included, gives 0.
        Select Case score
            Case 0
                Return 3
            Case 1
                Return 2
            Case 2
                Return 1
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' Returns the RTF prefix placed before one SCL-90-R line. 65 is already bold and 70 already
    ''' takes the stronger prefix (bold, colour 1 = red of the editor's colour table). Anything
    ''' under 65, NaN included, gets "\b0".
    ''' </summary>
    Shared Function miseEnForme(n As Double) As String
        ' Problème de sources multiples lorsque la fonction est dans une library partagée dans une autre
        Dim msg, b, d, e As String

        msg = "\b\cf1 "
        b = "\b "
        d = "\b0  "
        e = "\b0"

        ' For example, a T score of 64.9 gets the plain prefix, while 69.9 gets bold without
        ' colour.
        If n >= 65 And n < 70 Then
            Return b
        ElseIf n >= 70 Then
            Return msg
        Else
            Return d
        End If

    End Function

    ''' <summary>
    ''' Reverses a 0 to 4 answer (0 and 4 swap, 1 and 3 swap, 2 stays). Other values match no Case
    ''' and return 0.
    ''' </summary>
    Shared Function inverse_question_PSS(score As Integer) As Integer
        Dim inverse_score As Integer
        Select Case score
            Case 0
                inverse_score = 4
            Case 1
                inverse_score = 3
            Case 2
                inverse_score = 2
            Case 3
                inverse_score = 1
            Case 4
                inverse_score = 0
        End Select
        Return inverse_score
    End Function

    ''' <summary>
    ''' Maps answers 1 to 8 to 8 down to 1.
    ''' </summary>
    Shared Function Inverse_question_msp25(score As Integer) As Integer
        ' An answer outside 1 to 8 matches no Case and returns 0.
        Dim inverse_score As Integer
        Select Case score
            Case 1
                inverse_score = 8
            Case 2
                inverse_score = 7
            Case 3
                inverse_score = 6
            Case 4
                inverse_score = 5
            Case 8
                inverse_score = 1
            Case 7
                inverse_score = 2
            Case 6
                inverse_score = 3
            Case 5
                inverse_score = 4
        End Select
        Return inverse_score
    End Function

    ''' <summary>
    ''' Returns the index of the first row of Tables(1) whose first column matches noQuestionnaire.
    ''' Callers subtract this index from each row index to number that questionnaire's questions
    ''' from 1.
    ''' </summary>
    Shared Function FixNoQuestion(dts As DataSet, noQuestionnaire As Integer) As Integer
        Try
            Dim k As Integer = 0
            ' The scan starts at row 0 with no upper bound. When no row matches, Rows(k) throws
            ' once k passes the end, and the Catch turns that into a message box.
            While dts.Tables(1).Rows(k).Item(0).ToString() <> noQuestionnaire
                k += 1
            End While

            FixNoQuestion = k
        Catch ex As Exception
            MsgBox("Une erreur dans les no de questions est survenue.")
            ' A result of 0 makes callers number questions from the table's first row. For
            ' example, row index 39 then becomes question 40.
            FixNoQuestion = 0
        End Try
    End Function

    ' ######################################
    Shared Sub sqp(dts As DataSet)
        ' ###############################################
        Console.WriteLine("Cotation du SQP (Id 12)")

        ' Adds a fixed "not yet available" line without reading dts.
        cotation += "Le scoring n'est pas encore disponible.\par\par "
    End Sub

    ' ########################################################################################################
    '###############################     Les listes d'items
    '#########################################################################################################

    Shared Function item_SCID(no As Integer, score As Integer) As String

        ' VB array bounds are inclusive, so a(119) holds indices 0 to 119. Index 0 is left unset,
        ' and question numbers 1 to 119 index directly.
        Dim a(119) As String
        a(1) = "Avez-vous déjà évité des emplois ou des tâches qui impliquaient d'être en contact avec beaucoup de personnes ?"
        a(2) = "Evitez-vous de vous impliquer avec d'autres personnes à moins d’être certain(e) qu'elles vous apprécieront ?"
        a(3) = "Etes-vous réservé(e) même avec des personnes dont vous êtes proche ?"
        a(4) = "Craignez-vous souvent d'être critiqué(e) ou rejeté(e) dans les situations sociales ?"
        a(5) = "Etes-vous généralement silencieux (silencieuse) lorsque vous  rencontrez de nouvelles personnes ?"
        a(6) = "Vous percevez-vous comme moins bon(bonne), moins intelligent(e) ou moins attirant(e) que la plupart des gens ?"
        a(7) = "Avez-vous peur d'essayer de nouvelles choses ?"

        a(8) = "Avez-vous besoin de recevoir beaucoup de conseils ou d'être rassuré(e) par les autres avant de pouvoir prendre des  décisions concernant la vie quotidienne telles que: comment vous habiller ou que commander au restaurant ?"
        a(9) = "Avez-vous besoin que d’autres personnes assument à votre place les responsabilités dans des domaines importants de votre vie tels que les finances, le soin aux enfants ou le logement ?"
        a(10) = "Avez-vous du mal à exprimer votre désaccord avec les autres même lorsque vous pensez qu'ils ont tort ?"
        a(11) = "Trouvez-vous difficile de commencer des tâches ou de vous y atteler lorsqu'il n'y a personne pour vous aider ?"
        a(12) = "Vous êtes-vous souvent porté(e) volontaire pour faire des choses désagréables ?"
        a(13) = "Vous sentez-vous habituellement mal à l’aise lorsque vous êtes  seul(e) ?"
        a(14) = "Lorsqu'une relation proche se termine, ressentez-vous que vous avez immédiatement besoin de trouver quelqu’un qui prenne soin de vous ?"
        a(15) = "Etes-vous très préoccupé(e) par la crainte d’être abandonné(e)  à vous-même ?"

        a(16) = "Etes-vous le genre de personne à être préoccupé par les détails, les  règles et l'organisation ou à faire des listes et des plans ?"
        a(17) = "Avez-vous de la difficulté à terminer un travail tant vous passez de  temps à essayer de faire en sorte que les choses soient parfaites ?"
        a(18) = "Est-ce que vous ou d’autres personnes de votre entourage considérez que vous êtes tellement dévoué(e) à votre  travail (études) qu'il ne vous reste plus de temps à consacrer à vos amis, ni à vos loisirs ?"
        a(19) = "Avez-vous de très hautes idées concernant ce qui est bien et ce  qui est mal ?"
        a(20) = "Avez-vous du mal à jeter des choses parce qu'elles pourraient être utiles un jour ?"
        a(21) = "Vous est-il difficile de laisser les autres vous donner un coup de main, à moins qu’ils ne soient d’accord pour faire les choses exactement  comme vous le voulez ?"
        a(22) = "Vous est-il difficile de faire des dépenses pour vous-même et pour les autres même lorsque vous avez assez d’argent ?"
        a(23) = "Etes-vous souvent tellement sûr(e) d'avoir raison que ce que peuvent  dire les autres n'a pas d'importance ?"
        a(24) = "Vous a-t-on déjà dit que vous étiez têtu(e) ou rigide ?"
        a(25) = "Lorsque(quelqu) 'un vous demande de faire quelque chose que vous ne voulez pas faire, dîtes-vous 'oui' pour ensuite travailler lentement ou faire du mauvais travail ?"

        a(26) = "Souvent, si vous ne voulez pas faire quelque chose, vous 'oubliez' simplement de le faire ?"
        a(27) = "Avez-vous souvent le sentiment que les autres ne vous comprennent pas ou n'apprécient pas ce que vous faites à sa juste valeur ?"
        a(28) = "Etes-vous souvent de mauvaise humeur et susceptible de vous disputer ?"
        a(29) = "Considérez-vous que la plupart de vos patrons, professeurs, superviseurs, médecins et autres, qui sont censés savoir ce qu'ils font, ne le savent pas en réalité?"
        a(30) = "Pensez-vous souvent qu’il n’est pas juste que les autres aient plus que vous ?"
        a(31) = "Vous plaignez-vous souvent qu'il vous arrive plus de choses désagréables que la plupart des gens ?"
        a(32) = "Vous arrive-t-il souvent de refuser avec colère de faire ce que les autres veulent et plus tard ne pas vous sentir bien et vous excuser ?"
        a(33) = "Avez-vous habituellement le sentiment d’être malheureux ou que la vie n’est pas gaie ?"

        a(34) = "Avez-vous une mauvaise opinion de vous-même, pensant qu’au fond vous n'êtes pas à la hauteur ?"
        a(35) = "Dites-vous souvent du mal de vous-même ?"
        a(36) = "Pensez-vous continuellement aux mauvaises choses qui vous sont arrivées dans le passé ou vous inquiétez-vous des mauvaises choses qui pourraient arriver dans le futur ?"
        a(37) = "Jugez-vous souvent les autres sévèrement et leur trouvez-vous facilement des défauts ?"
        a(38) = "Pensez-vous que la plupart des gens sont fondamentalement mauvais ?"
        a(39) = "Vous attendez-vous presque toujours au pire ?"
        a(40) = "Vous sentez-vous souvent coupable de choses que vous avez ou n'avez pas faites ?"
        a(41) = "Avez-vous souvent besoin de faire attention pour empêcher les gens de vous exploiter ou de vous faire du mal ?"

        a(42) = "Passez-vous beaucoup de temps à vous demander si vous pouvez faire confiance à vos ami(e)s ou aux personnes avec lesquelles vous travaillez ?"
        a(43) = "Trouvez-vous qu'il est préférable de ne pas laisser les autres en savoir trop long sur vous du fait qu’ils pourraient le retourner contre vous ?"
        a(44) = "Détectez-vous souvent des menaces ou des insultes cachées dans ce que les autres disent ou font ?"
        a(45) = "Etes-vous le genre de personne qui garde rancune ou qui met longtemps à pardonner aux personnes qui vous ont insulté(e) ou dédaigné(e) ?"
        a(46) = "Y a t-il beaucoup de personnes à qui vous ne pouvez pardonner de vous avoir dit ou fait quelque chose il y a longtemps ?"
        a(47) = "Vous mettez-vous souvent en colère ou vous fâchez-vous lorsque quelqu'un vous critique ou vous insulte d’une façon ou d’une autre ?"
        a(48) = "Avez-vous souvent mis en doute la fidélité de votre conjoint(e) ou de votre partenaire ?"
        a(49) = "Lorsque vous êtes en public et que vous voyez des gens discuter, avez-vous souvent l’impression qu’ils parlent de vous ?"

        a(50) = "Avez-vous souvent l'impression que des choses qui n’ont pas un sens spécial pour la plupart des gens, sont en réalité destinées à vous transmettre un message?"
        a(51) = "Quand vous êtes entouré(e) de personnes,  avez-vous souvent le sentiment d’être observé(e) ou dévisagé(e) ?"
        a(52) = "Avez-vous déjà eu l’impression que vous pouviez faire arriver les choses simplement en faisant un vœu ou en pensant à elles ?"
        a(53) = "Avez-vous déjà vécu des expériences surnaturelles ?"
        a(54) = "Croyez-vous posséder un 'sixième sens' qui vous permet de savoir  et de prédire les choses alors que les autres en sont incapables ?"
        a(55) = "Avez-vous souvent l’impression que des objets ou des ombres sont des personnes ou des animaux réels ou que des bruits sont réellement des voix humaines ?"
        a(56) = "Avez-vous eu le sentiment qu'une personne ou une force quelconque vous entourait, même si vous ne pouviez voir personne ?"
        a(57) = "Voyez-vous souvent des auras ou des champs d'énergie autour des gens ?"

        a(58) = "Y a-t-il très peu de personnes dont vous vous sentiez vraiment proche en dehors de votre famille directe ?"
        a(59) = "Vous sentez-vous souvent  tendu(e) lorsque vous êtes avec d'autres personnes ?"
        a(60) = "Cela n'est-il vraiment pas important pour vous d’avoir des relations intimes avec les autres ? "
        a(61) = "Préfèreriez-vous, presque toujours, faire les choses seule  plutôt qu'avec d'autres personnes ?"
        a(62) = "Pourriez-vous être satisfait(e) sans jamais vivre une relation sexuelle avec quelqu’un ?"
        a(63) = "N'y a t-il vraiment que très peu de choses qui peuvent vous faire plaisir"
        a(64) = "Etes-vous totalement indifférent(e) à ce que les autres pensent de vous"
        a(65) = "Trouvez-vous que rien ne vous rend ni vraiment heureux(se) ni vraiment triste ?"

        a(66) = "Aimez-vous être le centre de l'attention ?"
        a(67) = "Avez-vous de nombreux flirts ?"
        a(68) = "Vous trouvez-vous souvent provoquant(e) envers les autres ?"
        a(69) = "Essayez-vous d'attirer l'attention sur vous par la façon dont vous vous habillez ou par votre apparence ?"
        a(70) = "Vous faites-vous souvent un devoir de vous faire remarquer en parlant fort, en faisant de grands gestes ou en ayant un comportement particulièrement original ?"
        a(71) = "Changez-vous souvent d’opinion en fonction des personnes avec qui vous êtes ou de ce que vous venez juste de lire ou de voir à la T.V. ?"
        a(72) = "Avez-vous beaucoup d’amis dont vous êtes très proche?"
        a(73) = "Est-ce que les autres négligent souvent d’apprécier vos dons très particuliers ou vos réalisations ?"

        a(74) = "Vous a-t-on déjà dit que vous aviez une trop haute opinion de vous-même ?"
        a(75) = "Pensez-vous souvent qu’un jour vous aurez du pouvoir et serez reconnu ?"
        a(76) = "Pensez-vous beaucoup à la parfaite histoire d'amour que vous vivrez un jour ?"
        a(77) = "Lorsque vous avez un problème, insistez-vous presque toujours pour voir la personne la plus haut placée ?"
        a(78) = "Considérez-vous qu’il est important de consacrer du temps aux personnes influentes, importantes ?"
        a(79) = "Est-il très important pour vous que les gens vous prêtent attention ou vous admirent, d'une façon ou d'une autre ?"
        a(80) = "Pensez-vous qu'il est inutile de suivre certains règlements ou règles sociales qui ne vous conviennent pas ?"
        a(81) = "Avez-vous  le sentiment que vous êtes le genre de personne qui mérite un traitement de faveur ?"

        a(82) = "Trouvez-vous souvent nécessaire d’utiliser les autres pour obtenir  ce que vous voulez ?"
        a(83) = "Devez-vous souvent placer vos désirs au-dessus de ceux des autres ?"
        a(84) = "Attendez-vous souvent des autres qu’ils fassent ce que vous demandez sans poser de questions, parce que c'est vous ?"
        a(85) = "N'avez-vous réellement aucun intérêt pour les problèmes des autres ou leurs sentiments ? "
        a(86) = "Les autres vous ont-ils déjà reproché de ne pas faire attention à leurs sentiments ?"
        a(87) = "Enviez-vous souvent les autres ?"
        a(88) = "Avez-vous le sentiment que souvent, les autres vous envient ?"
        a(89) = "Trouvez-vous qu’il y a très peu de gens qui méritent votre temps et votre attention ?"

        a(90) = "Vous êtes-vous souvent mis hors de vous à l’idée qu’une personne que vous appréciez réellement était sur le point de vous quitter ?"
        a(91) = "Est-ce que vos relations avec les personnes que vous aimez vraiment connaissent beaucoup de hauts et de bas ?"
        a(92) = "Avez-vous brusquement changé votre façon de vous considérer et changé vos buts de vie ? "
        a(93) = "Est-ce que l’image de vous-même change souvent complètement ?"
        a(94) = "Variez-vous en fonction de personnes différentes ou dans des situations différentes à tel point que parfois, vous ne savez plus qui vous êtes vraiment ? "
        a(95) = "Y a-t-il eu beaucoup de changements soudains dans vos objectifs, projets de carrière, vos convictions religieuses, etc...?"
        a(96) = "Avez-vous souvent fait des choses de manière impulsive ?"
        a(97) = "Avez-vous tenté de vous faire du mal ou de vous suicider ou avez-vous menacé de le faire ?"

        a(98) = "Vous êtes-vous déjà intentionnellement coupé(e), brûlé(e) ou écorché(e) ?"
        a(99) = "Avez-vous de nombreux et brusques changements d’humeur ?"
        a(100) = "Vous sentez-vous souvent vide de l’intérieur ?"
        a(101) = "Avez-vous souvent des accès de colère ou vous mettez-vous tellement en colère que vous en perdez le contrôle de vous-même ?"
        a(102) = "Frappez-vous les gens ou jetez-vous des objets lorsque vous vous mettez en colère ?"
        a(103) = "Est-ce que même de petites choses peuvent vous mettre très en colère "
        a(104) = "Lorsque vous êtes très stressé(e), devenez-vous méfiant(se) à l’égard des autres ou vous sentez-vous particulièrement déconnecté(e) de la réalité ?"

        a(105) = "Avant l'âge de 15 ans avez-vous brutalisé ou menacé d'autres enfants ?"
        a(106) = "Avant l'âge de 15 ans  avez-vous déclenché des bagarres ?"
        a(107) = "Avant l'âge de 15 ans avez-vous blessé ou menacé quelqu’un avec une arme telle que une batte, une brique, une bouteille cassée, un couteau, une arme à feu ?"
        a(108) = "Avant l'âge de 15 ans avez-vous délibérément torturé quelqu’un ou infligé une douleur physique ou de la souffrance à quelqu’un ?"
        a(109) = "Avant l'âge de 15 ans avez-vous intentionnellement  torturé ou blessé un animal ?"
        a(110) = "Avant l'âge de 15 ans avez-vous volé, agressé quelqu’un  ou obtenu quelque chose de force en menaçant la personne ?"
        a(111) = "Avant l'âge de 15 ans  avez-vous obligé quelqu’un à avoir des rapports sexuels avec vous, à se déshabiller devant vous ou à vous toucher sexuellement ?"
        a(112) = "Avant l'âge de 15 ans  avez-vous déclenché des incendies ?"

        a(113) = "Avant l'âge de 15 ans  avez-vous délibérément endommagé des choses qui n'étaient pas à vous ?"
        a(114) = "Avant l'âge de 15 ans  avez-vous cambriolé des maisons, d’autres bâtiments ou des voitures ?"
        a(115) = "Avant l'âge de 15 ans  avez-vous beaucoup menti ou escroqué les autres ?"
        a(116) = "Avant l'âge de 15 ans  avez-vous parfois volé des choses ou volé à l'étalage ou imité la signature de quelqu’un ?"
        a(117) = "Avant l'âge de 15 ans  vous êtes-vous enfui(e) de chez vous et absenté(e) pendant la nuit ?"
        a(118) = "Avant l'âge de 13 ans  restiez-vous souvent très tard dehors, bien après l’heure à laquelle vous étiez censé(e) être rentré(e) ?"
        a(119) = "Avant l'âge de 13 ans  avez-vous souvent  fait l'école buissonnière ?"


        ' Above 119, the error text is returned without a trailing \par. At or below 119, only an
        ' answer of exactly 1 produces a line, prefixed with the blank rating scale "[? 1 2 3]"
        ' described in the interview instructions.
        If no <= 119 Then
            If score = 1 Then
                Return "[? 1 2 3] " & a(no) + "\par "
            Else : Return ""
            End If
        Else
            Return "erreur, pas d'item " + no.ToString()
        End If
    End Function

    Shared Function ID_16_item(no As Integer) As String
        ' Holds indices 0 to 25, filled from 1. A number above 25 throws IndexOutOfRangeException,
        ' which reaches the caller's Catch.
        Dim a(25) As String

        a(1) = "Si je ne m'inquiétais pas, je serais insouciant(e) et irresponsable"
        a(2) = "Si je m'inquiétais, je serais moins ébranlé(e) lorsque des événements imprévus se produiront."
        a(3) = "Je m'inquiète dans le but de savoir quoi faire."
        a(4) = "Si je m'inquiète à l'avance, je serai moins déçu(e) si quelque chose de grave se produit."
        a(5) = "Le fait de m'inquiéter m'aide à planifier mes actions pour résoudre un problème."
        a(6) = "Le simple fait de m'inquiéter peut empêcher les malheurs d'arriver."
        a(7) = "Si je ne m'inquiétais pas, cela ferait de moi une personne négligente."
        a(8) = "C'est en m'inquiétant que je finis par entreprendre le travail que j'ai à faire."
        a(9) = "Je m'inquiète parce que je pense que cela peut m'aider à trouver une solution à mon problème."
        a(10) = "Le fait de m'inquiéter prouve que je suis une personne qui voit à ses affaires."
        a(11) = "Trop penser à des choses positives peut les empêcher de se produire."
        a(12) = "Le fait de m'inquiéter confirme que je suis une personne prévoyante."
        a(13) = "Si un malheur arrive, je me sentirai moins responsable si je m'en suis inquiété auparavant."
        a(14) = "En m'inquiétant, je peux trouver une meilleure façon de faire."
        a(15) = "L'inquiétude me stimule et me rend plus efficace."
        a(16) = "Le fait de m'inquiéter m'incite à passer à l'action."
        a(17) = "Le simple fait de m'inquiéter diminue le risque que quelque chose de grave arrive."
        a(18) = "En m'inquiétant, je fais certaines choses que je ne pourrai pas me décider à faire autrement."
        a(19) = "Le fait de m'inquiéter me motive à faire les chose que je dois faire."
        a(20) = "Mes inquiétudes à elles seules peuvent diminuer les risques de danger."
        a(21) = "En m'inquiétant, j'augmente mes chances de trouver la meilleure solution."
        a(22) = "Le fait de m'inquiéter me permettra de me sentir moins coupable si quelque chose de grave produit."
        a(23) = "Si je m'inquiète, je serai moins triste lorsqu'un événement négatif se produira."
        a(24) = "En ne s'inquiétant pas, on peut attirer les malheurs."
        a(25) = "Le fait de m'inquiéter démontre qui je suis une bonne personne."

        ' The text is returned bare; the caller adds the indent and "\par ".
        Return a(no)


    End Function

    Shared Function ID_15_item(no As Integer) As String
        ' Sized 0 to 30 but filled only for 1 to 27, the numbers ID15 passes. Indices 28 to 30
        ' return Nothing.
        Dim a(30) As String

        a(1) = "L'incertitude m'empêche de prendre position"
        a(2) = "Être certain(e) veut dire qu'on est une personne désorganisée."
        a(3) = "L'incertitude rend la vie intolérable."
        a(4) = "C'est injuste de ne pas avoir de garantie dans la vie."
        a(5) = "Je ne peux pas avoir l'esprit tranquille tant que je ne sais pas ce qui va arriver le lendemain."
        a(6) = "L'incertitude me rend mal à l'aise, anxieux(se) ou stressé(e)."
        a(7) = "Les imprévus me dérangent énormément."
        a(8) = "Ca me frustre de ne pas avoir toute l'information dont j'ai besoin."
        a(9) = "L'incertitude m'empêche de profiter pleinement de la vie."
        a(10) = "On devrait tout prévenir pour éviter les surprises."
        a(11) = "Un léger imprévu peut tout gâcher, même la meilleure des planifications."
        a(12) = "Lorsque c'est le temps d'agir, l'incertitude me paralyse."
        a(13) = "Être incertain(e) veut dire que je ne suis pas à la hauteur."
        a(14) = "Lorsque je suis incertain(e), je ne peux pas aller de l'avant."
        a(15) = "Lorsque je suis incertain(e), je ne peux pas bien fonctionner."
        a(16) = "Contrairement à moi, les autres semblent toujours savoir où ils vont dans la vie."
        a(17) = "L'incertitude me rend vulnérable, malheureux(se) ou triste."
        a(18) = "Je veux toujours savoir ce que l'avenir me réserve."
        a(19) = "Je déteste être pris(e) au dépourvu."
        a(20) = "Le moindre doute peut m'empêcher d'agir."
        a(21) = "Je devrais être capable de toute organiser à l'avance."
        a(22) = "Être incertain(e), ça veut dire que je manque de confiance."
        a(23) = "je trouve injuste que d'autre personne semblent certaines face à leur avenir."
        a(24) = "L'incertitude m'empêche de bien dormir."
        a(25) = "je dois me retirer de toute situation incertaine."
        a(26) = "Les ambiguïtés de la vie me stressent."
        a(27) = "Je ne tolère pas être indécis(e) au sujet de mon avenir."


        ' As in ID_16_item, the caller wraps the returned text with its indent and line break.
        Return a(no)


    End Function

    Shared Function ID_46_item(no As Integer) As String
        ' Filled for 1 to 30, every question number that ID46 can list. A larger number throws.
        Dim a(30) As String

        a(1) = "La plupart des gens me semblent être plus agressifs et défendre mieux leurs droits que moi."
        a(2) = "Il m'est arrivé d'hésiter par timidité au moment de donner ou d'accepter des rendez-vous."
        a(3) = "Quand la nourriture dans un restaurant ne me satisfait pas, je m'en plains au serveur ou à la serveuse"
        a(4) = "Je fais attention à ne pas heurter les sentiments des autres, même lorsque je sens que l'on m'a blessé/e"
        a(5) = "Si un vendeur s'est donné beaucoup de mal à me montrer une marchandise qui ne me convient pas parfaitement, j'ai un moment difficile lorsque je dois dire non."
        a(6) = "Lorsqu'on me demande de faire quelque chose, j'insiste pour en savoir la raison."
        a(7) = "Il y a des moments où je cherche une bonne et vigoureuse discussion."
        a(8) = "Je me bats pour arriver aussi bien que les autres dans ma profession."

        a(9) = "A vrai dire, les gens tirent souvent profit de moi."
        a(10) = "J'ai du plaisir à entreprendre des conversations avec de nouvelles connaissances ou des étrangers"
        a(11) = "Souvent je ne sais rien dire à des personnes séduisantes du sexe opposé"
        a(12) = "J'hésiterais à téléphoner à un grand établissement de commerce ou à une administration."
        a(13) = "Je préférerais poser ma candidature pour un autre travail par lettre plutôt que par un entretien personnel"
        a(14) = "Je trouve embarrassant de renvoyer une marchandise."
        a(15) = "Si un parent proche et respecté est en train de m'ennuyer, j'étoufferais mes sentiments plutôt que d'exprimer cette gêne"
        a(16) = "Il m'est arrivé de ne pas poser des questions, par peur de paraître stupide."

        a(17) = "Pendant une discussion serrée, j'ai souvent peur d'être bouleversé(e) au point de trembler de tout mon corps"
        a(18) = "Si un conférencier réputé et respecté dit quelque chose que je pense inexact, j'aimerais que le public entende aussi mon point de vue"
        a(19) = "J'évite de discuter les prix avec les représentants et les vendeurs."
        a(20) = "Lorsque j'ai fait quelque chose d'important et de valable, je m'arrange pour le faire savoir aux autres"
        a(21) = "Je suis ouvert et franc au sujet de mes sentiments."
        a(22) = "Si quelqu'un a répandu des histoires fausses et de mauvais goût à mon sujet, je le vois aussi vite que possible pour une explication."
        a(23) = "J'ai souvent un moment difficile lorsque je dois dire non."
        a(24) = "J'ai tendance à contenir des émotions plutôt que de faire une scène."

        a(25) = "Je me plains lorsque le service est mal fait, dans un restaurant ou ailleurs."
        a(26) = "Souvent je ne sais pas quoi dire lorsqu'on me fait un compliment."
        a(27) = "Au cinéma, au théâtre, ou lors d'une conférence, si un couple près de moi est en train de parler à voix haute, je lui demande de se taire ou d'aller autre part."
        a(28) = "Quiconque cherche à passer devant moi dans une queue risque une bonne explication."
        a(29) = "Je suis rapide dans l'expression de mes opinions."
        a(30) = "Il y a des moments où je ne sais pas quoi dire."


        ' The caller adds the PASSIF or AGRESSIF tag and the line break.
        Return a(no)


    End Function

    Shared Function EAT_item(no As Integer) As String
        ' Filled for 1 to 40. Numbers up to 40 return the text plus " \par "; larger numbers
        ' return an error string without a line break.
        Dim a(40) As String

        a(1) = "J'aime manger en compagnie"
        a(2) = "Je prépare la cuisine pour les autres mais je ne mange pas ce que je fais."
        a(3) = "Je deviens anxieux(se) avant de manger."
        a(4) = "Je suis terrifié(e) à la pensée d'être trop gros(se)."
        a(5) = "J'évite de manger quand j'ai faim."
        a(6) = "Je suis préoccupé(e) par la nourriture."
        a(7) = "J'ai eu des accès de gloutonnerie durant lesquels j'ai senti que je ne pourrai peut-être pas m'arrêter."
        a(8) = "Je découpe mes aliments en petits morceaux."
        a(9) = "J'ai conscience de la teneur calorique des aliments que je mange."
        a(10) = "J'évite spécialement les aliments riches en hydrates de carbone (pain, pommes de terre, riz)."
        a(11) = "Je me sens gonflé(e) après le repas."
        a(12) = "Je sens que les autres préféreraient que je mange davantage."
        a(13) = "Je vomis après avoir mangé."
        a(14) = "Je me sens extrêmement coupable après avoir mangé."
        a(15) = "Le désir d'être plus mince me préoccupe."
        a(16) = "Je m'acharne à faire de l'exercice pour brûler des calories."
        a(17) = "Je me pèse plusieurs fois par jour."
        a(18) = "J'aime que mes vêtements soient moulants."
        a(19) = "Je prends plaisir à manger de la viande."
        a(20) = "Je me réveille tôt le matin."
        a(21) = "Je mange tous les jours les mêmes aliments."
        a(22) = "Quand je fais de l’exercice je pense aux calories que je brûle."
        a(23) = "J’ai des règles régulières."
        a(24) = "Les autres pensent que je suis trop maigre."
        a(25) = "Je suis préoccupé(e) à l’idée d’avoir de la graisse sur le corps."
        a(26) = "Je passe plus de temps que les autres à prendre mes repas."
        a(27) = "J’aime bien manger au restaurant."
        a(28) = "Je prends des laxatifs."
        a(29) = "J’évite de manger des aliments sucrés."
        a(30) = "Je mange des aliments de régime."
        a(31) = "J’ai l’impression que la nourriture domine ma vie."
        a(32) = "Je montre volontiers mes capacités à contrôler mon alimentation."
        a(33) = "Je sens que les autres font pression sur moi pour que je mange."
        a(34) = "Je consacre trop de temps et je pense trop à la nourriture."
        a(35) = "Je souffre de constipation."
        a(36) = "Je me sens mal à l’aise après avoir mangé des sucreries."
        a(37) = "J’essaie d’entreprendre des régimes."
        a(38) = "J’aime avoir l’estomac vide."
        a(39) = "Je prends plaisir à essayer des aliments nouveaux et riches."
        a(40) = "J’ai l’impulsion de vomir après les repas."

        ' The same guard as in item_SCID: only numbers up to 40 index the array.
        If no <= 40 Then
            Return a(no) & " \par "
        Else
            Return "erreur, pas d'item " + no.ToString()
        End If

    End Function

    ''' <summary>
    ''' The third argument is the listing threshold chosen in ID10's dialog, not an item number.
    ''' </summary>
    Shared Function item_schema(no As Integer, score As Integer, item As Integer) As String

        ' Holds indices 0 to 160, filled from 1, so ID10's question numbers index it directly.
        Dim a(160) As String
        a(1) = "Je ne vaux pas la peine d'être aimé(e), de recevoir de l'attention, et d'obtenir le respect des autres."
        a(2) = "Personne ne me comprend vraiment."
        a(3) = "Je ne peux pas compter sur mon jugement dans les situations de tous les jours."
        a(4) = "Peu importe ce que je fais, je trouve toujours du temps pour les autres."
        a(5) = "Je suis irrité(e) quand les gens ne veulent pas faire ce que je veux qu'ils fassent."
        a(6) = "Je m'efforce de garder presque tout en ordre parfait."
        a(7) = "La plupart des autres personnes sont plus capable que moi : elles réussissent mieux dans le domaine du travail ou des études."
        a(8) = "Généralement, les gens doivent d'abord faire leur preuves avant que je ne leur fassent confiance."
        a(9) = "J'ai souvent l'impression que mes parents vivent à travers moi : je n'ai pas ma propre vie."
        a(10) = "Je dois toujours être le numéro un pour ce qui est des performances."
        a(11) = "Je ne me sens pas capable de me débrouiller seul(e) dans la vie de tous les jours."
        a(12) = "Je suis une personne très compétitive."
        a(13) = "Les autres gens sont rarement honnêtes, ils ne sont généralement pas ce qu'ils semblent êtres."
        a(14) = "Je trouve que les responsabilités de la vie de tous les jours sont écrasantes."
        a(15) = "Je suis très inquiet(e), car les gens que j'aime peuvent trouver quelqu'un d'autre à aimer et me quitter."
        a(16) = "Je ne veux pas que mes proches découvrent certains de mes secrets intimes."
        a(17) = "Je ne peux pas me tirer facilement d'affaire, ou trouver des excuses pour mes erreurs."
        a(18) = "Je crois que dans le vie c'est : contrôle ou sois contrôlé(e)"
        a(19) = "J'ai l'impression qu'un désastre (naturel, criminel, financier ou médical) pourrait arriver à n'importe quel moment."
        a(20) = "Je ne suis pas aussi talentueux(se) dans mon travail que les autres gens ne le sont dans le leur."
        a(21) = "Je me sens éloigné(e) des autres personnes."
        a(22) = "Je me sens abandonné(e) par les personnes qui ne suivent pas le même chemin que moi."
        a(23) = "La plupart du temps, je dois montrer le meilleur de moi-même."
        a(24) = "Je n'ai pas reçu assez d'amour et d'attention."
        a(25) = "J'ai peur d'être attaqué(e)."
        a(26) = "Je pense que les gens profitent de moi."
        a(27) = "Mes relations souffrent parce que j'exige trop de moi-même."
        a(28) = "Je ne suis pas assez à la hauteur dans la plupart des choses pour me révéler aux autres."
        a(29) = "Durant ma vie, je n'ai eu personne qui désirait être proche de moi, et passer beaucoup de temps avec moi."
        a(30) = "Je ne me sens pas sûr(e) de mas capacité pour résoudre les problèmes quotidiens qui surviennent."
        a(31) = "Quand je dois prendre des responsabilités, même minimes, je me sens plus comme un(e) enfant que comme un(e) adulte."
        a(32) = "Je me sens isolé(e) et seul(e)."
        a(33) = "Si je ne partage pas les détails de ma vie privée avec mes parents, je me sens coupable."
        a(34) = "Je me mets souvent en colère si je ne peux pas obtenir ce que je veux."
        a(35) = "Je ne peux pas faire des choses qui ne me font pas plaisir, même si je sais que c'est pour mon bien."
        a(36) = "Je trouve que je suis collant(e) pour les personnes proches de moi, parce que j'ai peur qu'elles me quittent."
        a(37) = "Je manque de bon sens."
        a(38) = "Je ne laisse pas les gens me connaître tel(le) que je suis."
        a(39) = "je rate tout ce que j'essaye, même en dehors du travail (ou des études)."
        a(40) = "Je pense qu'il est difficile d'être chaleureux(se) et spontané(e)."
        a(41) = "C'est juste une question de temps pour que quelqu'un ne me trahisse."
        a(42) = "Si je me met en colère, je perds le contrôle de moi-même, j'ai peur de faire du mal à quelqu'un physiquement ou moralement."
        a(43) = "Je dois être le (la) meilleur(e) dans ce que je fais, je ne peux pas accepter d'être le (la) second(e)."

        a(44) = "J'ai le sentiment que le monde est un endroit dangereux."
        a(45) = "En général, les autres ne sont pas là pour m'apporter de la chaleur, du soutien et de l'affection."
        a(46) = "Je m'ennuie très facilement."
        a(47) = "Mes parents et moi avons tendance à trop nous impliquer dans la vie et les problèmes des autres."
        a(48) = "Aucune personne que je désire ne pourra m'aimer une fois qu'elle aura vu mes défauts."
        a(49) = "Je me sens humilié(e) par mes échecs et mon incompétence dans le domaine du travail."
        a(50) = "Je ne suis pas sexuellement attirante."
        a(51) = "Quand je sens qu'une personne va se détacher de moi je suis désespérée."
        a(52) = "Il arrive souvent qu'une fois que je suis en colère, je ne puisse plus me contrôler."
        a(53) = "quand les gens m'apprécient, je pense que je les trompe."
        a(54) = "J'ai du mal à séparer mon point de vue ou mon opinion de celle de mes parents ou de mon (ma) partenaire."
        a(55) = "Je suis un échec."
        a(56) = "Je ne suis pas capable de me séparer de mes parents, comme les autres personnes de mon âge le font."
        a(57) = "Je suis souvent sur mes gardes en ce qui concerne les intentions des autres."
        a(58) = "Je me sens toujours à l'écart des groupes."
        a(59) = "Les gens me voient comme coincé(e) émotionnellement."
        a(60) = "J'ai peur d'attraper une maladie grave, même si rien de sérieux n'a été diagnostiqué par le médecin."
        a(61) = "Je ne peux pas supporter que les autres me disent ce que je dois faire."
        a(62) = "je ne peux jamais me retenir de montrer aux autres comment je me sens vraiment, qu'importe ce qu'il m'en coûte."
        a(63) = "Si j'aime quelqu'un, je suis capable de presque tout supporter."
        a(64) = "je compare souvent mes réussites à celles des autres, et j'ai le sentiment qu'ils réussissent mieux."
        a(65) = "J'ai beaucoup de difficultés à faire confiance aux gens."
        a(66) = "je suis laid(e)."
        a(67) = "J'ai peur que les personne dont je me sens proche ne m'abandonne ou ne me quitte."
        a(68) = "Je peux m'en sortir avec très peux de chose, car mes besoins sont minimes."
        a(69) = "J'ai souvent peur d'voir une attaque cardiaque, même s'il y a peu de raisons médicale pour que je sois concerné(e)."
        a(70) = "Je me sens souvent embarrassé(e) par rapport aux autres personnes, car je ne peux pas me mesurer à elles en termes de réussite."
        a(71) = "Je sens que je ne peux pas relâcher mes garde devant les autres personnes, sinon elles vont intentionnellement me blesser."
        a(72) = "J'ai beaucoup de difficultés à sacrifier mon temps pour un but à long terme, surtout si je n'ai pas de récompense immédiate."
        a(73) = "Je ne peux pas être moi-même ou exprimer ce que je ressens, sinon  les gens me quitteront."
        a(74) = "Je pense que je dois contrôler mes émotions et mes impulsions, sinon quelque chose pourrait se produire."
        a(75) = "Je ne peux pas m'obliger à finir des tâches."
        a(76) = "Je n'ai pas l'impression que je peux me débrouiller tout(e) seul(e)."
        a(77) = "Qu'importe ce que je fais, je sens que je ne suis pas capable d'obtenir d'une personne importante qu'elle me respecte, ou pense que j'en vaux la peine."
        a(78) = "Je ne peux pas m'empêcher d'avoir l'impression que quelque chose de mauvais est en train de se passer."
        a(79) = "J'ai le sentiment que je ne peux pas être aimé(e)."
        a(80) = "Quoi que je donne , ce n'est pas assez."
        a(81) = "je suis tellement occupé(e) à faire des choses pour les gens auxquels je tiens, que je n'ai peu de temps pour moi-même."
        a(82) = "A la fin, je serai seul(e)."
        a(83) = "Je me sens tellement vulnérable sans que les personnes qui me protègent que j'ai peur de les perdre."
        a(84) = "Durant ma vie , je n'ai jamais pensé être spécial(e) pour quelqu'un."
        a(85) = "Les gens ne veulent pas m'intégrer dans leur groupe."
        a(86) = "Je sens que j'ai besoin de quelqu'un sur qui je puissent compter pour me donner des conseils sur les questions pratiques."
        a(87) = "J'essaye de faire de mon mieux : je ne peux pas accepter d'être seulement assez bon(ne)."
        a(88) = "J'ai beaucoup de mal à arrêter de faire certaine chose comme, boire, fumer ou trop manger."
        a(89) = "Si je pense que quelqu'un est prêt à me faire du mal, j'essaye de lui faire mal en premier."

        a(90) = "La plupart du temps, je n'ai eu personne qui m'a vraiment écouté(e), compris(e), et qui s'est intéressé à mes besoins réels et à mes sentiments."
        a(91) = "J'ai tendance à me surmener, même si je sais que c'est mauvais pour moi."
        a(92) = "je ne peux pas me concentrer sur les choses trop longtemps."
        a(93) = "je me contrôle tellement que les gens pensent que je suis sans émotions."
        a(94) = "Je suis en colère quand je pense à la façon dont les autres personnes m'ont maltraité(e) durant ma vie."
        a(95) = "En dehors de moi travail j'ai des difficultés à m'attaquer à de nouvelles tâches, à moins d'avoir quelqu'un pour m'aider."
        a(96) = "Je dois faire face à toutes mes responsabilités."
        a(97) = "Je déteste être obligé(e) de ne pas faire ce que je veux"
        a(98) = "Quelque fois j'ai tellement peur que les gens me quittent que je les chassent."
        a(99) = "Je suis une bonne personne parce que je pense plus aux autres qu'à moi-même."
        a(100) = "Aucune personne que je désire ne se rapprocherait de moi si elle me connaissait réellement."
        a(101) = "Quand il y'a des chose à faire, je suis incompétent(e)."
        a(102) = "Les gens considèrent que j'en fais trop pour les autres et pas assez pour moi-même."
        a(103) = "J'ai le sentiment que je manque de bases et de supports émotionnels stables."
        a(104) = "Je suis une personne peureuse."
        a(105) = "Je suis le (la) seul(e) , généralement, qui fait attention aux autres qui me sont proches."
        a(106) = "Si les autres apprennent mes principaux défauts, je ne peux pas leur faire face."
        a(107) = "Je perd mon sang froid à la moindre offense."
        a(108) = "Je ne suis pas aussi intelligent(e) que les autres personnes quand il s'agit  du travail ou des études."
        a(109) = "Je ne sais pas m'accorder aux autres."
        a(110) = "J'ai tellement besoin des autres que j'ai peur de les perdre."
        a(111) = "Quand je fais une erreur, je mérite une sévère critique."
        a(112) = "Je fais souvent les choses avec impulsivité, et je les regrette ensuite."
        a(113) = "J'ai l'impression que mes parents seraient très blessés si je vivais ma propre vie, loin d'eux."
        a(114) = "Je suis heureux(se) uniquement quand les gens qui m'entourent sont heureux."
        a(115) = "Si je disparais demain, personne ne le remarquera."
        a(116) = "J'ai tellement de choses à accomplir que je n'ai presque pas le temps d'être relax."
        a(117) = "Je me sens coupable quand je laisse tomber les gens ou que je les déçois."
        a(118) = "Il m'est très difficile de demander aux autres de faire attention à mes besoins."
        a(119) = "Je préfère faire un cadeau qu'en recevoir."
        a(120) = "Pratiquement rien de ce que je fais au travail n'est aussi bon que ce que les autres peuvent faire."
        a(121) = "Je suis fondamentalement imparfait(e)."
        a(122) = "Je crois que les autres personnes peuvent s'occuper de moi, mieux que je ne le ferais moi-même"
        a(123) = "J'ai raison de faire attention à l'argent et à ma situation."
        a(124) = "Quand une tâche devient difficile, je ne persévère généralement pas, et je l'abandonne."
        a(125) = "J'ai beaucoup de mal à accepter un refus de la part des autres personnes, lorsque je veux quelque chose."
        a(126) = "Je suis fondamentalement différent(e) des autres gens."
        a(127) = "Je teste les autres personnes pour voir si elles disent la vérité, ou si elles sont bien intentionnées."
        a(128) = "Je me sens souvent comme un(e) étranger(ère)."
        a(129) = "Je ne peux pas comprendre comment quelqu'un peut m'aimer."
        a(130) = "J'ai la sensation qu'il y a une pression constante sur moi pour terminer les choses."
        a(131) = "Je pense que la plupart des gens ne pensent qu'à eux-mêmes."
        a(132) = "Si je m'appuis sur mon propre jugement dans les situations de tous les jours, je prendrai de mauvaise décisions."
        a(133) = "Je suis très soupçonneux(se) en ce qui concerne les intentions des autres personnes."
        a(134) = "Je ne peux pas compter sur les gens qui  me soutiennent pour être là quand il le faut."
        a(135) = "Si je ne peux pas atteindre un but, je suis facilement frustré(e), ou j'abandonne."
        a(136) = "Je suis bouleversé(e) quand quelqu'un me laisse tout(e) seul(e), même pour un petit moment."
        a(137) = "Une de es plus grandes peurs est que mes défauts soient découvert."
        a(138) = "J'ai besoin que les autres m'aident à m'en sortir."
        a(139) = "J'ai souvent la sensation que je doit me protéger des autres personnes."
        a(140) = "Si je fais ce que je veux, je me sens mal à l'aise."
        a(141) = "Je m'inquiète beaucoup pour les mauvaises choses qui peuvent arriver dans le monde : crime, pollution, etc."
        a(142) = "J'ai rarement eu une personne forte pour me donner des conseils, ou me guider, quand je n'étais pas sûr(e) de ce qui fallait faire."
        a(143) = "Presque rien de ce que je fais n'est assez bien, je peux toujours faire mieux."
        a(144) = "Je suis trop conscient(e) de ce que je suis pour montrer des sentiments positifs aux autres, comme par exemple l'affection."
        a(145) = "C'est de ma faute si mes parents ne m'ont pas assez aimé(e)."
        a(146) = "Je ne peux pas être trop proche des autres, car je ne suis pas sûr(e) qu'ils seront toujours là."
        a(147) = "Je pense qu'il est gênant d'exprimer mes sentiments aux autres."
        a(148) = "Les gens n'ont pas été là pour répondre à mes besoins affectifs."
        a(149) = "Il semble que les personnes importantes de ma vie ne font toujours qu'aller et venir."
        a(150) = "Si quelqu'un agit agréablement pour moi, je suppose que c'est parce qu'il chercher quelque chose."
        a(151) = "Je place les besoins des autres avant les miens, ou je me sens coupable."
        a(152) = "La plupart du temps, je n'ai personne pour me guider ou partager avec moi les choses qui m'arrivent;"
        a(153) = "Je n'appartient à personne, je suis un(e) solitaire."
        a(154) = "J'ai peur de perdre le contrôle de mes actions."
        a(155) = "Je séduis rarement capable de tenir mes résolutions."
        a(156) = "J'ai souvent l'impression que je n'ai pas de secret pour mes parents ou mon (ma) partenaire."
        a(157) = "Je suis le (la) seul(e) qui ai toujours écouté les problèmes des autres."
        a(158) = "la plupart du temps, je n'ai personne sur qui compter émotionnellement."
        a(159) = "Je sacrifie souvent le plaisir et la joie pour respecter mes propres valeurs morales."
        a(160) = "Je donne plus aux gens que je n'en reçois."


        If no <= 160 Then
            ' Example: with threshold 5, an answer of 6 returns "  - [6] text \par " and an answer
            ' of 4 returns an empty string. Threshold 7 never lists an answer of 6 or less.
            If score >= item Then
                Return "  - [" & score.ToString() & "] " & a(no) + " \par "
            Else
                Return ""
            End If
        Else : Return "erreur, pas d'item " + no.ToString()
        End If

    End Function

End Class
