''' <summary>
''' Shows in a form the consultations of one patient flagged with CodeBanque='True', which the code
''' treats as absences. The shared PATIENT_ID must be set before Patient_Exist is called or the form
''' loads, since every query here is built from it. On load the title gets the patient's name, the
''' grid is bound to the query result, then Initialise_DGV styles it, renames the eight columns by
''' position, and rewrites the flag column to OUI or -.
''' </summary>
Public Class absences


    '---------------------------------------------------------------------------------------------
    ' ATTRIBUTS
    '---------------------------------------------------------------------------------------------
    Public Shared PATIENT_ID As Integer


    '---------------------------------------------------------------------------------------------
    ' METHODE
    '---------------------------------------------------------------------------------------------
    Public Shared Function Patient_Exist() As Boolean

        Try ' SI CODE BANQUE LE PATIENT A DES ABSENCES
            ' True as soon as one flagged consultation exists; a failed query also gives False, so
            ' an error looks the same as having no absences.
            If SQL.read("select count(*) from consultationnew where patientid=" & PATIENT_ID & " and codebanque='True'") = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function


    'ON LOAD LE FORM LOAD
    '---------------------------------------------------------------------------------------------
    Private Sub absences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The name is joined inside SQL as nom, a space, then prenom; PATIENT_ID is an Integer, so
        ' only its digits enter the query text.
        Me.Text = "Absences de " & SQL.read("select nom+' '+prenom from patientNew where patientid=" & PATIENT_ID)
        Load_DGV_Absences()
    End Sub

    Private Sub Load_DGV_Absences()

        Dim request As String
        ' Column order is binding: Initialise_DGV names columns 0 to 7 by index. Column 5 is
        ' tarifconsult minus honoraires, for example 50 - 40 gives a balance of 10. The joins sit
        ' in the WHERE clause, so a consultation with no matching payment type or therapy row is
        ' left out.
        request = "select c.dateconsult, label_therapie, c.honoraires, tarifconsult, LibelleTypePaie, tarifconsult-c.honoraires, CodeBanque,RemTarif " _
        & "from consultationnew as C, TypePaiement as T, therapie as H " _
        & " where patientid=" & PATIENT_ID.ToString & " and C.typepaie=T.typepaie and C.typeconsultation=h.idx and CodeBanque='True' " _
        & "order by c.dateconsult desc"

        ' There is no Try here, so a query failure surfaces in the Load handler.
        Dim datas As DataSet = SQL.connex(request)

        Me.DGV_absences.DataSource = datas.Tables(0)
        ' Must follow the binding, because the columns it indexes exist only once DataSource is
        ' set.
        Initialise_DGV()
    End Sub

    Private Sub Initialise_DGV()

        'Definition du style des cellules AlternatingRowsDefaultCellStyle du DGV
        Dim myCellStylencours As New DataGridViewCellStyle
        With myCellStylencours
            .BackColor = Color.Beige
            .ForeColor = Color.Brown
            .Font = New Font("Verdana", 8)
        End With

        'Definition du style des cellules DefaultCellStyle du DGV
        With Me.DGV_absences
            .BackColor = Color.Navy
            .ForeColor = Color.Black
            .AlternatingRowsDefaultCellStyle = myCellStylencours

            .Font = New Font("Verdana", 8)

            '========================================================================
            'Param de positionnement et d'aspect des cellules et du DGV
            '========================================================================
            .EditMode = DataGridViewEditMode.EditOnEnter
            .ColumnHeadersVisible = True
            .RowHeadersVisible = False 'pour lever le choix du input
            .Columns(0).ReadOnly = True
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Raised

            '========================================================================
            'Param de liaison et de gestion du dataGridView
            '========================================================================
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect


            .Columns(0).HeaderText = "Date de la séance"
            .Columns(1).HeaderText = "Type de consultation"
            .Columns(2).HeaderText = "Honoraires"
            .Columns(3).HeaderText = "Montant réglé"
            .Columns(4).HeaderText = "Type de paiement"
            .Columns(5).HeaderText = "Balance"
            .Columns(6).HeaderText = "Absence(s)"
            .Columns(7).HeaderText = "Note RDV"

            ' Every column is first sized to its header, then column 7 is switched to Fill so the
            ' note takes the remaining width; reversing the order would undo the Fill.
            For i As Integer = 0 To 7

                .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            Next
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


        End With

        ' Turns the flag text into a display value: a cell whose text is "True" becomes "OUI",
        ' anything else "-".
        For i As Integer = 0 To Me.DGV_absences.RowCount - 1
            If Me.DGV_absences.Rows(i).Cells(6).Value.ToString = "True" Then
                Me.DGV_absences.Rows(i).Cells(6).Value = "OUI"
            Else
                Me.DGV_absences.Rows(i).Cells(6).Value = "-"

            End If

        Next
    End Sub



End Class
