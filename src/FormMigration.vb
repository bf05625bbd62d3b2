''' <summary>
''' Converts each patient's stored diagnostic codes from the old edition's numeric keys to the new
''' edition's keys, started from a button on the form. The click handler reads the
''' "referentielDiagnostic" setting and asks for confirmation. It then runs MigrationReferentielDSM
''' and records "DSM5" with a timestamp only when that call reports success. MigrationReferentielDSM
''' first fills the shared MigrationDSM5.DSM_equivallent table, then walks the patientnew rows and
''' rewrites MainDiag, subdiag and personnalite through CleDSM5, moving a progress bar once per
''' patient. A key CleDSM5 cannot map becomes "NS"; an exception during the walk puts back all three
''' codes for every patient from a snapshot taken before the loop.
''' </summary>
Public Class FormMigration

    ''' <summary>
    ''' Fonction qui retourne la clé DSM V équivalente à une clé DSM IV
    ''' </summary>
    Public Shared Function CleDSM5(CleDSM4 As String) As String
        ' The result is a string on every path: the new key as digits, or "NS" when the key cannot
        ' be mapped. Callers can therefore write it straight into a column without checking it
        ' first.
        Try

            ' Implicit String-to-Integer conversion; text that is not a whole number throws here,
            ' and the Catch turns it into "NS".
            Dim id_Dsm4 As Integer = CleDSM4
            ' Indexing a Dictionary with a key it lacks throws KeyNotFoundException, so keys
            ' outside 1 to 403 become "NS". So does any key looked up before
            ' LoadTableauEquivallence has filled the table. The value goes through ToString and
            ' back to Integer, so id_Dsm5 ends up holding the plain mapped number.
            Dim id_Dsm5 As Integer = MigrationDSM5.DSM_equivallent(id_Dsm4).ToString
            ' The Integer is compared with "234" after numeric conversion, so the mapped value
            ' 234, reached from old keys 377 to 380, is reported as "NS". Any other value comes
            ' back as its digits: old key "12" maps to 4 and returns "4", while old key "377" maps
            ' to 234 and returns "NS".
            If id_Dsm5 = "234" Then Return "NS" Else Return id_Dsm5
        Catch ex As Exception
            ' Conversion and lookup failures land here alike, so no exception leaves this function
            ' and the migration loop never receives one from it.
            Return "NS"
        End Try

    End Function

    ''' <summary>
    ''' FONCTION qui permet de passer le referentiel DSM IV vers DSM V
    ''' </summary>
    Private Function MigrationReferentielDSM() As Boolean
        ' Must run before any CleDSM5 call. With an empty table every lookup would quietly become
        ' "NS" and be written over each patient's codes without raising an error, so no rollback
        ' would take place. The function returns True only when every patient row passes without
        ' an exception.
        MigrationDSM5.LoadTableauEquivallence()

        ' This count only sizes the progress bar; the loop itself runs over the rows of
        ' TableImport.
        Dim NombrePatients As Integer = SQL.read("select count(*) from patientnew")

        ' The three codes are read as well, so that a failed run can put them back.
        Dim TableImport As DataSet = SQL.connex("select patientid, nom, prenom, MainDiag, subdiag, personnalite from patientnew")

        ' Declared outside the Try so the Catch can log the patient and the key that were current
        ' when the failure happened.
        Dim patientid As Integer
        Dim infos_patient_erreur As String = ""
        Dim clediag As String = ""

        ' Value is raised once per row before that row is processed. If TableImport holds more
        ' rows than the count read above, setting Value past Maximum throws
        ' ArgumentOutOfRangeException, which ends in the same rollback as any other failure.
        ProgressBar_MigrationDSM.Maximum = NombrePatients
        ProgressBar_MigrationDSM.Minimum = 0
        ProgressBar_MigrationDSM.Value = 0

        ' Updates are written patient by patient as the loop goes. On failure, every patient gets
        ' back the codes read above, so a new run starts again from old-edition keys only.
        Try
            For i = 0 To TableImport.Tables(0).Rows.Count - 1
                ProgressBar_MigrationDSM.Value += 1

                ' Column positions follow the select list: 0 is patientid, 1 and 2 are the names
                ' used only in the error log, and 3 to 5 are the original codes kept for the
                ' rollback.
                patientid = TableImport.Tables(0).Rows(i).Item(0)
                infos_patient_erreur = TableImport.Tables(0).Rows(i).Item(1).ToString + " " + TableImport.Tables(0).Rows(i).Item(2).ToString

                'Traitement du diagnostic principal
                clediag = CleDSM5(SQL.read("select MainDiag from patientNew where patientid=" & patientid))
                ' Each code is read again from the table for this patient, converted, and written
                ' back at once as quoted text, so a code with no mapping is stored as "NS". A
                ' failure between these three updates can leave one patient half converted, which
                ' the Catch undoes.
                SQL.connex_Action("UPDATE patientnew set MainDiag='" & clediag & "' WHERE patientid=" & patientid)

                'Traitement du diagnostic secondaire
                clediag = CleDSM5(SQL.read("select subdiag from patientnew where patientid=" & patientid))
                ' The secondary code is converted on its own: it can become "NS" even when
                ' MainDiag found a mapping, and the reverse.
                SQL.connex_Action("UPDATE patientnew set Subdiag='" & clediag & "' WHERE patientid=" & patientid)

                'Traitement du diagnostic de la personnalite
                clediag = CleDSM5(SQL.read("select personnalite from patientnew where patientid=" & patientid))
                ' The personality code uses the same table as the two diagnoses, so its keys must
                ' also lie between 1 and 403 to be mapped.
                SQL.connex_Action("UPDATE patientnew set personnalite='" & clediag & "' WHERE patientid=" & patientid)
            Next
            ' "NS" results count as success here; only an exception makes the run report failure.
            Return True
        Catch ex As Exception
            ' Three log lines: the exception text, then the patient's name and ID with the last
            ' key computed. That key may belong to an earlier field of the same patient, or to the
            ' previous patient, when the failure came from a read or an update.
            ClassVelriNix.log(ex.Message)
            ClassVelriNix.log("Erreur sur le patient " + infos_patient_erreur + " (ID n°" + patientid.ToString + ") Valeur de CleDSM5 : " + clediag.ToString)
            ClassVelriNix.log("------------------------")
            ' All three original codes are rewritten for every row of the snapshot, including rows
            ' the loop never reached, whose values stay as they were. If one of these updates
            ' throws, the exception leaves the Catch and reaches the click handler instead of the
            ' function returning False.
            For Each ligne As DataRow In TableImport.Tables(0).Rows
                ' Arguments follow the placeholder order: ligne(3) for MainDiag, ligne(4) for
                ' Subdiag, ligne(5) for personnalite, and ligne(0), the patient id, for the WHERE
                ' clause.
                Consultations.Executer("UPDATE patientnew set MainDiag=?, Subdiag=?, personnalite=? WHERE patientid=?", ligne(3), ligne(4), ligne(5), ligne(0))
            Next
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Evenement au click sur le bouton pour lancer la migration DSM5
    ''' </summary>
    Private Sub Button_migrationDSM_Click(sender As Object, e As EventArgs) Handles Button_migrationDSM.Click

        ClassVelriNix.log("Le client a lancé la mise à jour de son système diagnostic DSM IV")
        ClassVelriNix.log("Valeur du paramètre <referentielDiagnostic>" & settings.GetValue_settings("referentielDiagnostic") & " Date : " & settings.GetCommentaire_settings("referentielDiagnostic"))

        ' Any value other than exactly "DSM5" is treated as not yet migrated, so the migration is
        ' offered.
        If settings.GetValue_settings("referentielDiagnostic") <> "DSM5" Then

            If MsgBoxResult.Yes = MsgBox("Souhaitez vous migrer votre nomenclature DSM IV vers le DSM V ?" + vbCrLf + "Attention ! Cela peut prendre plusieurs minutes", MsgBoxStyle.YesNo, "Mise à jour du référentiel diagnostic") Then

                ' The setting is written only after a successful run, with the current time as its
                ' comment. After a failure it keeps its old value, so the button offers the
                ' migration again on the restored data.
                If MigrationReferentielDSM() Then
                    MsgBox("Félicitation ! " + vbCrLf + "Votre référientiel Diagnostic est maintenant compatible avec le DSM V." & "FERMEZ et rouvrez VelriNix pour que les modifications soient prises en compte.", MsgBoxStyle.Information, "Mise à jour du référentiel diagnostic")
                    settings.SetValue_settings("referentielDiagnostic", "DSM5", DateTime.Now.ToString)
                Else
                    MsgBox("Oups.. Une ou plusieurs erreurs sont survenues pendant la mise à jour de votre système diagnostic." + vbCrLf + "Envoyez le journal d'erreur à votre support technique", MsgBoxStyle.Exclamation, "Mise à jour du référentiel diagnostic")
                End If
            Else
                ' Declining, or finding the setting already at "DSM5", leaves through Exit Sub, so
                ' the closing log lines are written only after a run was attempted.
                Exit Sub
            End If
        Else
            ' The date shown is the comment stored by SetValue_settings when the earlier run
            ' succeeded.
            MsgBox("Votre référentiel Diagnostic est le DSM V, la mise à jour a eu " & "le " & settings.GetCommentaire_settings("referentielDiagnostic"), MsgBoxStyle.Information, "Référentiel Diagnostic")
            Exit Sub
        End If
        ' Reached after success and failure alike, once the user has chosen Yes.
        ClassVelriNix.log("La procédure s'est terminée.")
        ClassVelriNix.log("Valeur du paramètre <referentielDiagnostic>" & settings.GetValue_settings("referentielDiagnostic") & " Date : " & settings.GetCommentaire_settings("referentielDiagnostic"))
        ClassVelriNix.log("==== FIN MIGRATION DSM V =====")
    End Sub
End Class

Public Class MigrationDSM5

    ''' <summary>
    ''' Shared map from old key to new key, filled by LoadTableauEquivallence and read by CleDSM5.
    ''' Because it is Shared, one table serves every form instance and stays filled between runs.
    ''' </summary>
    Public Shared DSM_equivallent As New Dictionary(Of Integer, Integer)

    ''' <summary>
    ''' The table is cleared first because Dictionary.Add throws on a key that is already present.
    ''' Without the Clear, a second call on the filled shared table would fail at its first entry.
    ''' </summary>
    Public Shared Function LoadTableauEquivallence() As Boolean

        DSM_equivallent.Clear()

        ' Keys run from 1 to 403 with no gap, one Add each. Values repeat, so several old keys
        ' collapse onto one new key (keys 1 to 5 all give 1), which is why the new values alone
        ' cannot rebuild the old ones.
        DSM_equivallent.Add(1, 1)
        DSM_equivallent.Add(2, 1)
        DSM_equivallent.Add(3, 1)
        DSM_equivallent.Add(4, 1)
        DSM_equivallent.Add(5, 1)
        DSM_equivallent.Add(6, 8)
        DSM_equivallent.Add(7, 8)
        DSM_equivallent.Add(8, 8)
        DSM_equivallent.Add(9, 8)
        DSM_equivallent.Add(10, 9)
        DSM_equivallent.Add(11, 4)
        DSM_equivallent.Add(12, 4)
        DSM_equivallent.Add(13, 2)
        DSM_equivallent.Add(14, 3)
        DSM_equivallent.Add(15, 3)
        DSM_equivallent.Add(16, 6)
        DSM_equivallent.Add(17, 6)
        DSM_equivallent.Add(18, 6)
        DSM_equivallent.Add(19, 6)
        DSM_equivallent.Add(20, 6)
        DSM_equivallent.Add(21, 16)
        DSM_equivallent.Add(22, 7)
        DSM_equivallent.Add(23, 7)
        DSM_equivallent.Add(24, 7)
        DSM_equivallent.Add(25, 7)
        DSM_equivallent.Add(26, 7)
        DSM_equivallent.Add(27, 128)
        DSM_equivallent.Add(28, 128)
        DSM_equivallent.Add(29, 128)
        DSM_equivallent.Add(30, 128)
        DSM_equivallent.Add(31, 126)
        DSM_equivallent.Add(32, 133)
        DSM_equivallent.Add(33, 83)
        DSM_equivallent.Add(34, 84)
        DSM_equivallent.Add(35, 89)
        DSM_equivallent.Add(36, 16)
        DSM_equivallent.Add(37, 11)
        DSM_equivallent.Add(38, 11)
        DSM_equivallent.Add(39, 11)
        DSM_equivallent.Add(40, 92)
        DSM_equivallent.Add(41, 92)
        DSM_equivallent.Add(42, 92)
        DSM_equivallent.Add(43, 91)
        DSM_equivallent.Add(44, 47)
        DSM_equivallent.Add(45, 48)
        DSM_equivallent.Add(46, 47)
        DSM_equivallent.Add(47, 10)
        DSM_equivallent.Add(48, 16)
        DSM_equivallent.Add(49, 148)
        DSM_equivallent.Add(50, 148)
        DSM_equivallent.Add(51, 148)
        DSM_equivallent.Add(52, 148)
        DSM_equivallent.Add(53, 148)
        DSM_equivallent.Add(54, 150)
        DSM_equivallent.Add(55, 150)
        DSM_equivallent.Add(56, 150)
        DSM_equivallent.Add(57, 150)
        DSM_equivallent.Add(58, 150)
        DSM_equivallent.Add(59, 150)
        DSM_equivallent.Add(60, 150)
        DSM_equivallent.Add(61, 153)
        DSM_equivallent.Add(62, 153)
        DSM_equivallent.Add(63, 153)
        DSM_equivallent.Add(64, 153)
        DSM_equivallent.Add(65, 153)
        DSM_equivallent.Add(66, 156)
        DSM_equivallent.Add(67, 154)
        DSM_equivallent.Add(68, 158)
        DSM_equivallent.Add(69, 159)
        DSM_equivallent.Add(70, 160)
        DSM_equivallent.Add(71, 157)
        DSM_equivallent.Add(72, 160)
        DSM_equivallent.Add(73, 155)
        DSM_equivallent.Add(74, 161)
        DSM_equivallent.Add(75, 162)
        DSM_equivallent.Add(76, 73)
        DSM_equivallent.Add(77, 73)
        DSM_equivallent.Add(78, 73)
        DSM_equivallent.Add(79, 149)
        DSM_equivallent.Add(80, 149)
        DSM_equivallent.Add(81, 149)
        DSM_equivallent.Add(82, 174)
        DSM_equivallent.Add(83, 190)
        DSM_equivallent.Add(84, 136)
        DSM_equivallent.Add(85, 136)
        DSM_equivallent.Add(86, 137)
        DSM_equivallent.Add(87, 138)
        DSM_equivallent.Add(88, 137)
        DSM_equivallent.Add(89, 137)
        DSM_equivallent.Add(90, 137)
        DSM_equivallent.Add(91, 137)
        DSM_equivallent.Add(92, 137)
        DSM_equivallent.Add(93, 137)
        DSM_equivallent.Add(94, 137)
        DSM_equivallent.Add(95, 137)
        DSM_equivallent.Add(96, 137)
        DSM_equivallent.Add(97, 137)
        DSM_equivallent.Add(98, 137)
        DSM_equivallent.Add(99, 137)
        DSM_equivallent.Add(100, 145)
        DSM_equivallent.Add(101, 145)
        DSM_equivallent.Add(102, 145)
        DSM_equivallent.Add(103, 145)
        DSM_equivallent.Add(104, 145)
        DSM_equivallent.Add(105, 145)
        DSM_equivallent.Add(106, 145)
        DSM_equivallent.Add(107, 145)
        DSM_equivallent.Add(108, 145)
        DSM_equivallent.Add(109, 145)
        DSM_equivallent.Add(110, 145)
        DSM_equivallent.Add(111, 145)
        DSM_equivallent.Add(112, 145)
        DSM_equivallent.Add(113, 140)
        DSM_equivallent.Add(114, 140)
        DSM_equivallent.Add(115, 140)
        DSM_equivallent.Add(116, 140)
        DSM_equivallent.Add(117, 141)
        DSM_equivallent.Add(118, 141)
        DSM_equivallent.Add(119, 141)
        DSM_equivallent.Add(120, 141)
        DSM_equivallent.Add(121, 141)
        DSM_equivallent.Add(122, 141)
        DSM_equivallent.Add(123, 141)
        DSM_equivallent.Add(124, 141)
        DSM_equivallent.Add(125, 141)
        DSM_equivallent.Add(126, 141)
        DSM_equivallent.Add(127, 143)
        DSM_equivallent.Add(128, 143)
        DSM_equivallent.Add(129, 143)
        DSM_equivallent.Add(130, 143)
        DSM_equivallent.Add(131, 143)
        DSM_equivallent.Add(132, 143)
        DSM_equivallent.Add(133, 143)
        DSM_equivallent.Add(134, 143)
        DSM_equivallent.Add(135, 143)
        DSM_equivallent.Add(136, 143)
        DSM_equivallent.Add(137, 143)
        DSM_equivallent.Add(138, 143)
        DSM_equivallent.Add(139, 143)
        DSM_equivallent.Add(140, 143)
        DSM_equivallent.Add(141, 142)
        DSM_equivallent.Add(142, 142)
        DSM_equivallent.Add(143, 142)
        DSM_equivallent.Add(144, 142)
        DSM_equivallent.Add(145, 142)
        DSM_equivallent.Add(146, 142)
        DSM_equivallent.Add(147, 142)
        DSM_equivallent.Add(148, 142)
        DSM_equivallent.Add(149, 142)
        ' Keys 150 to 220 fall into only a few values (134, 135, 143, 144, 146), and 135 is reused
        ' across several separate runs of keys.
        DSM_equivallent.Add(150, 134)
        DSM_equivallent.Add(151, 134)
        DSM_equivallent.Add(152, 135)
        DSM_equivallent.Add(153, 135)
        DSM_equivallent.Add(154, 135)
        DSM_equivallent.Add(155, 135)
        DSM_equivallent.Add(156, 135)
        DSM_equivallent.Add(157, 135)
        DSM_equivallent.Add(158, 135)
        DSM_equivallent.Add(159, 135)
        DSM_equivallent.Add(160, 135)
        DSM_equivallent.Add(161, 146)
        DSM_equivallent.Add(162, 146)
        DSM_equivallent.Add(163, 146)
        DSM_equivallent.Add(164, 143)
        DSM_equivallent.Add(165, 143)
        DSM_equivallent.Add(166, 143)
        DSM_equivallent.Add(167, 143)
        DSM_equivallent.Add(168, 143)
        DSM_equivallent.Add(169, 143)
        DSM_equivallent.Add(170, 143)
        DSM_equivallent.Add(171, 143)
        DSM_equivallent.Add(172, 143)
        DSM_equivallent.Add(173, 143)
        DSM_equivallent.Add(174, 143)
        DSM_equivallent.Add(175, 143)
        DSM_equivallent.Add(176, 143)
        DSM_equivallent.Add(177, 135)
        DSM_equivallent.Add(178, 135)
        DSM_equivallent.Add(179, 135)
        DSM_equivallent.Add(180, 135)
        DSM_equivallent.Add(181, 135)
        DSM_equivallent.Add(182, 135)
        DSM_equivallent.Add(183, 135)
        DSM_equivallent.Add(184, 135)
        DSM_equivallent.Add(185, 135)
        DSM_equivallent.Add(186, 135)
        DSM_equivallent.Add(187, 135)
        DSM_equivallent.Add(188, 144)
        DSM_equivallent.Add(189, 144)
        DSM_equivallent.Add(190, 144)
        DSM_equivallent.Add(191, 144)
        DSM_equivallent.Add(192, 144)
        DSM_equivallent.Add(193, 144)
        DSM_equivallent.Add(194, 144)
        DSM_equivallent.Add(195, 144)
        DSM_equivallent.Add(196, 144)
        DSM_equivallent.Add(197, 144)
        DSM_equivallent.Add(198, 144)
        DSM_equivallent.Add(199, 144)
        DSM_equivallent.Add(200, 144)
        DSM_equivallent.Add(201, 144)
        DSM_equivallent.Add(202, 144)
        DSM_equivallent.Add(203, 135)
        DSM_equivallent.Add(204, 135)
        DSM_equivallent.Add(205, 135)
        DSM_equivallent.Add(206, 135)
        DSM_equivallent.Add(207, 135)
        DSM_equivallent.Add(208, 135)
        DSM_equivallent.Add(209, 135)
        DSM_equivallent.Add(210, 135)
        DSM_equivallent.Add(211, 135)
        DSM_equivallent.Add(212, 135)
        DSM_equivallent.Add(213, 135)
        DSM_equivallent.Add(214, 135)
        DSM_equivallent.Add(215, 135)
        DSM_equivallent.Add(216, 135)
        DSM_equivallent.Add(217, 135)
        DSM_equivallent.Add(218, 135)
        DSM_equivallent.Add(219, 135)
        DSM_equivallent.Add(220, 135)
        DSM_equivallent.Add(221, 21)
        DSM_equivallent.Add(222, 21)
        DSM_equivallent.Add(223, 21)
        DSM_equivallent.Add(224, 21)
        DSM_equivallent.Add(225, 21)
        DSM_equivallent.Add(226, 21)
        DSM_equivallent.Add(227, 20)
        DSM_equivallent.Add(228, 22)
        DSM_equivallent.Add(229, 18)
        DSM_equivallent.Add(230, 19)
        DSM_equivallent.Add(231, 19)
        DSM_equivallent.Add(232, 25)
        DSM_equivallent.Add(233, 25)
        DSM_equivallent.Add(234, 25)
        DSM_equivallent.Add(235, 24)
        DSM_equivallent.Add(236, 31)
        DSM_equivallent.Add(237, 41)
        DSM_equivallent.Add(238, 41)
        DSM_equivallent.Add(239, 42)
        DSM_equivallent.Add(240, 46)
        DSM_equivallent.Add(241, 33)
        DSM_equivallent.Add(242, 33)
        DSM_equivallent.Add(243, 33)
        DSM_equivallent.Add(244, 33)
        DSM_equivallent.Add(245, 33)
        DSM_equivallent.Add(246, 33)
        DSM_equivallent.Add(247, 33)
        DSM_equivallent.Add(248, 34)
        DSM_equivallent.Add(249, 35)
        DSM_equivallent.Add(250, 39)
        DSM_equivallent.Add(251, 46)
        DSM_equivallent.Add(252, 44)
        DSM_equivallent.Add(253, 46)
        DSM_equivallent.Add(254, 50)
        DSM_equivallent.Add(255, 51)
        DSM_equivallent.Add(256, 51)
        DSM_equivallent.Add(257, 49)
        DSM_equivallent.Add(258, 229)
        DSM_equivallent.Add(259, 57)
        DSM_equivallent.Add(260, 67)
        DSM_equivallent.Add(261, 68)
        DSM_equivallent.Add(262, 52)
        DSM_equivallent.Add(263, 55)
        DSM_equivallent.Add(264, 53)
        DSM_equivallent.Add(265, 56)
        DSM_equivallent.Add(266, 77)
        DSM_equivallent.Add(267, 77)
        DSM_equivallent.Add(268, 78)
        DSM_equivallent.Add(269, 78)
        DSM_equivallent.Add(270, 78)
        DSM_equivallent.Add(271, 78)
        DSM_equivallent.Add(272, 230)
        DSM_equivallent.Add(273, 62)
        DSM_equivallent.Add(274, 82)
        DSM_equivallent.Add(275, 80)
        DSM_equivallent.Add(276, 80)
        DSM_equivallent.Add(277, 80)
        DSM_equivallent.Add(278, 80)
        DSM_equivallent.Add(279, 80)
        DSM_equivallent.Add(280, 73)
        DSM_equivallent.Add(281, 75)
        DSM_equivallent.Add(282, 72)
        DSM_equivallent.Add(283, 74)
        DSM_equivallent.Add(284, 76)
        DSM_equivallent.Add(285, 118)
        DSM_equivallent.Add(286, 121)
        DSM_equivallent.Add(287, 116)
        DSM_equivallent.Add(288, 114)
        DSM_equivallent.Add(289, 115)
        DSM_equivallent.Add(290, 113)
        DSM_equivallent.Add(291, 119)
        DSM_equivallent.Add(292, 117)
        DSM_equivallent.Add(293, 117)
        DSM_equivallent.Add(294, 122)
        DSM_equivallent.Add(295, 178)
        DSM_equivallent.Add(296, 183)
        DSM_equivallent.Add(297, 179)
        DSM_equivallent.Add(298, 182)
        DSM_equivallent.Add(299, 180)
        DSM_equivallent.Add(300, 181)
        DSM_equivallent.Add(301, 184)
        DSM_equivallent.Add(302, 177)
        DSM_equivallent.Add(303, 185)
        DSM_equivallent.Add(304, 123)
        DSM_equivallent.Add(305, 124)
        DSM_equivallent.Add(306, 124)
        DSM_equivallent.Add(307, 125)
        DSM_equivallent.Add(308, 122)
        DSM_equivallent.Add(309, 86)
        DSM_equivallent.Add(310, 87)
        DSM_equivallent.Add(311, 88)
        DSM_equivallent.Add(312, 95)
        DSM_equivallent.Add(313, 96)
        DSM_equivallent.Add(314, 97)
        DSM_equivallent.Add(315, 98)
        DSM_equivallent.Add(316, 101)
        DSM_equivallent.Add(317, 108)
        DSM_equivallent.Add(318, 103)
        DSM_equivallent.Add(319, 104)
        DSM_equivallent.Add(320, 104)
        DSM_equivallent.Add(321, 107)
        DSM_equivallent.Add(322, 107)
        DSM_equivallent.Add(323, 96)
        DSM_equivallent.Add(324, 107)
        DSM_equivallent.Add(325, 107)
        DSM_equivallent.Add(326, 107)
        DSM_equivallent.Add(327, 107)
        DSM_equivallent.Add(328, 107)
        DSM_equivallent.Add(329, 107)
        DSM_equivallent.Add(330, 127)
        DSM_equivallent.Add(331, 131)
        DSM_equivallent.Add(332, 130)
        DSM_equivallent.Add(333, 128)
        DSM_equivallent.Add(334, 60)
        DSM_equivallent.Add(335, 133)
        DSM_equivallent.Add(336, 69)
        DSM_equivallent.Add(337, 69)
        DSM_equivallent.Add(338, 69)
        DSM_equivallent.Add(339, 69)
        DSM_equivallent.Add(340, 69)
        DSM_equivallent.Add(341, 69)
        DSM_equivallent.Add(342, 69)
        ' From here the values mostly rise one per key, but key 351 repeats the 197 given to key
        ' 349.
        DSM_equivallent.Add(343, 191)
        DSM_equivallent.Add(344, 192)
        DSM_equivallent.Add(345, 193)
        DSM_equivallent.Add(346, 194)
        DSM_equivallent.Add(347, 195)
        DSM_equivallent.Add(348, 196)
        DSM_equivallent.Add(349, 197)
        DSM_equivallent.Add(350, 198)
        DSM_equivallent.Add(351, 197)
        DSM_equivallent.Add(352, 200)
        DSM_equivallent.Add(353, 204)
        DSM_equivallent.Add(354, 201)
        DSM_equivallent.Add(355, 222)
        DSM_equivallent.Add(356, 208)
        DSM_equivallent.Add(357, 209)
        DSM_equivallent.Add(358, 210)
        DSM_equivallent.Add(359, 211)
        DSM_equivallent.Add(360, 211)
        DSM_equivallent.Add(361, 212)
        DSM_equivallent.Add(362, 212)
        DSM_equivallent.Add(363, 228)
        DSM_equivallent.Add(364, 228)
        DSM_equivallent.Add(365, 129)
        DSM_equivallent.Add(366, 129)
        ' Key 367 maps back to 1, the same new key as old keys 1 to 5.
        DSM_equivallent.Add(367, 1)
        DSM_equivallent.Add(368, 161)
        DSM_equivallent.Add(369, 207)
        DSM_equivallent.Add(370, 214)
        DSM_equivallent.Add(371, 216)
        DSM_equivallent.Add(372, 176)
        DSM_equivallent.Add(373, 225)
        DSM_equivallent.Add(374, 221)
        DSM_equivallent.Add(375, 219)
        DSM_equivallent.Add(376, 190)
        ' Keys 377 to 380 map to 234, the one value CleDSM5 turns into "NS", so a patient holding
        ' any of them ends up with "NS".
        DSM_equivallent.Add(377, 234)
        DSM_equivallent.Add(378, 234)
        DSM_equivallent.Add(379, 234)
        DSM_equivallent.Add(380, 234)
        DSM_equivallent.Add(381, 116)
        DSM_equivallent.Add(382, 118)
        DSM_equivallent.Add(383, 114)
        DSM_equivallent.Add(384, 117)
        DSM_equivallent.Add(385, 117)
        DSM_equivallent.Add(386, 121)
        DSM_equivallent.Add(387, 121)
        DSM_equivallent.Add(388, 120)
        DSM_equivallent.Add(389, 145)
        DSM_equivallent.Add(390, 142)
        DSM_equivallent.Add(391, 142)
        DSM_equivallent.Add(392, 144)
        DSM_equivallent.Add(393, 164)
        DSM_equivallent.Add(394, 165)
        DSM_equivallent.Add(395, 166)
        DSM_equivallent.Add(396, 167)
        DSM_equivallent.Add(397, 168)
        DSM_equivallent.Add(398, 169)
        DSM_equivallent.Add(399, 170)
        DSM_equivallent.Add(400, 171)
        DSM_equivallent.Add(401, 172)
        DSM_equivallent.Add(402, 173)
        ' This is the last entry, and any key above 403 has no mapping. Key 403 shares its value
        ' 176 with key 372.
        DSM_equivallent.Add(403, 176)

    End Function


End Class
