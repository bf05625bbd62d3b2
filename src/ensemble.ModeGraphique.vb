' Handles the form's chart-mode menu and a toolbar button. The two menu items act as a pair, and
' each click leaves exactly one checked. Each click also stores an SQL aggregate in the shared
' field Typedevue_grah: a row count or a sum of tarifconsult.
Option Explicit On 
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization
Imports System.IO.Ports


Partial Public Class ensemble
    Inherits System.Windows.Forms.Form


    Private Sub ParConsultationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParConsultationToolStripMenuItem.Click
        ' The item toggles and its partner takes the opposite state. Clicking the already-checked
        ' item therefore switches to the sum mode instead of leaving both unchecked.
        Me.ParConsultationToolStripMenuItem.Checked = Not Me.ParConsultationToolStripMenuItem.Checked
        Me.ParChiffreDaffaireToolStripMenuItem.Checked = Not Me.ParConsultationToolStripMenuItem.Checked
        If Me.ParConsultationToolStripMenuItem.Checked Then
            Typedevue_grah = "count(*)"
        Else
            Me.ParChiffreDaffaireToolStripMenuItem.Checked = True


            Typedevue_grah = "sum(tarifconsult)"
        End If
    End Sub

    Private Sub ParChiffreDaffaireToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParChiffreDaffaireToolStripMenuItem.Click
        ' Mirrors the consultation handler. Clicking the checked item falls back to count mode.
        Me.ParChiffreDaffaireToolStripMenuItem.Checked = Not Me.ParChiffreDaffaireToolStripMenuItem.Checked
        Me.ParConsultationToolStripMenuItem.Checked = Not Me.ParChiffreDaffaireToolStripMenuItem.Checked
        If Me.ParChiffreDaffaireToolStripMenuItem.Checked Then

            Typedevue_grah = "sum(tarifconsult)"
        Else
            Me.ParConsultationToolStripMenuItem.Checked = True
            Typedevue_grah = "count(*)"

        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Starts whatever path or command GetPathRemise returns.
        Process.Start(ClassVelriNix.GetPathRemise)
    End Sub


End Class
