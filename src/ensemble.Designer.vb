<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ensemble
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Dataensemble As System.Windows.Forms.DataGridView
    Friend WithEvents Choix_date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Choix_date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListeChamps As System.Windows.Forms.CheckedListBox
    Friend WithEvents CHAMP As System.Windows.Forms.GroupBox
    Friend WithEvents SFDLogTraitement As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Btn_Tableau As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_Graph As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Lab_recherche_nb As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lab_recherche_recette As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Message As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL_TypePaiement As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSComboTypePaiement As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TSB_ExportXLS As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_ExportQIF As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSL_Recherche As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSB_quibox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TSB_GoSQL As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSL_choisirperiode As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSC_annee As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents MesPatients As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonChart As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents BtnAbsent As TextBox
    Friend WithEvents DataGridViewStat As DataGridView
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents StatMenu As ToolStripDropDownButton
    Friend WithEvents ComboBoxStatAn As ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ProgressBarStat As ToolStripProgressBar
    Friend WithEvents ConsultationsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RépartitionParDateDesNouveauxPatientsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NombreDeConsultationsParPatientToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents DiagnosticSurLaxeIDuDSMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiagnosticSurLaxeIIDuDSMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComparerAvecLannéeEnCoursToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents RépartitionParOrigineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RépartitionParSexeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents solde_patient As ToolStripButton
    Friend WithEvents ToolStripButton_dev As ToolStripButton
    Friend WithEvents ToolStripButton_caisse As ToolStripButton
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ContextMenuChart As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripComboYear As ToolStripComboBox
    Friend WithEvents TraceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EvolutionDuCAParAnnéeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ParConsultationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ParChiffreDaffaireToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents OccurenceDesMotsClefsToolStripMenuItem As ToolStripMenuItem
End Class
