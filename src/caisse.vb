''' <summary>
''' Shows, for a chosen year, the summed consultation fees per month where the payment type is 'AU',
''' plus the year's total in the status bar. On load, the year combo is filled with the distinct
''' consultation years, and the current year is added and selected. The refresh button runs the
''' grouped query and binds the result to the grid. Initialise_DGV must run after that binding,
''' because it indexes the bound columns and overwrites the placeholder 'K' column with month names.
''' The status-bar total uses the same year and payment filter, so it matches the sum of the grid
''' rows.
''' </summary>
Public Class caisse

    Private Sub caisse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripStatusLabel1.Text = ""
        Dim r As String, c As DataSet
        r = "select distinct year(DateConsult) from ConsultationNew"
        c = SQL.connex(r)
        For k = 0 To c.Tables(0).Rows.Count - 1
            ToolStripComboBox_year.Items.Add(c.Tables(0).Rows(k)(0))
        Next
        ToolStripComboBox_year.SelectedIndex = ToolStripComboBox_year.Items.Count - 1
        Dim tmp As Boolean = True
        For i = 0 To ToolStripComboBox_year.Items.Count - 1
            If ToolStripComboBox_year.Items(i) = Year(Now).ToString Then
                tmp = False
            End If
        Next
        ' A year with no consultations yet is added, so that the FindStringExact call below can
        ' still select the current year.
        If tmp Then
            ToolStripComboBox_year.Items.Add(Year(Now))
        End If
        ToolStripComboBox_year.SelectedIndex = ToolStripComboBox_year.FindStringExact(Now.Year.ToString)
    End Sub

    Private Sub Initialise_DGV()
        '--------------------------
        '   initialisation du style
        '--------------------------
        Dim myAlternatingCellStyle As New DataGridViewCellStyle()
        With myAlternatingCellStyle
            .BackColor = Color.Beige
            .ForeColor = Color.Brown
            .Font = New Font("Verdana", 8)
        End With

        '-------------------------------
        '   initialisation gé néralités
        '-------------------------------
        With DataGridView_caisse
            .BackColor = Color.Navy
            .ForeColor = Color.Black
            .AlternatingRowsDefaultCellStyle = myAlternatingCellStyle
            .Font = New Font("Verdana", 8)
            .EditMode = DataGridViewEditMode.EditOnEnter
            .ColumnHeadersVisible = True
            .RowHeadersVisible = False
            .Columns(0).ReadOnly = True
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Raised
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Column 0 holds the month number (1 to 12); it is hidden but still read by the loop
            ' below.
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Mois"
            .Columns(2).HeaderText = "Caisse"

        End With
        Dim k As Integer
        For k = 0 To DataGridView_caisse.RowCount - 1
            ' MonthName turns the hidden month number into the current culture's month name, for
            ' example 3 becomes March's name, replacing the constant 'K'.
            DataGridView_caisse.Rows(k).Cells(1).Value = MonthName(DataGridView_caisse.Rows(k).Cells(0).Value)
        Next
    End Sub

    Private Sub ToolStripButton_Refresh_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Refresh.Click
        Dim rqt As String, dts As DataSet
        ' Val then CInt reduce the selected item to an integer before it is concatenated into the
        ' query; months without 'AU' payments return no row.
        rqt = "select month(dateconsult), 'K', sum(tarifconsult) from consultationnew where typepaie='AU' and year(DateConsult)=" & CInt(Val(ToolStripComboBox_year.SelectedItem.ToString)) & " group by month(dateconsult)"
        dts = SQL.connex(rqt)
        DataGridView_caisse.DataSource = dts.Tables(0)
        Initialise_DGV()
        ToolStripStatusLabel1.Text = "Total des sommes encaissées : " & SQL.read("select sum(tarifconsult) from consultationnew where typepaie='AU' and year(DateConsult)=" & CInt(Val(ToolStripComboBox_year.SelectedItem.ToString))) & " " & ClassVelriNix.devise
    End Sub
End Class
