Imports System.Data.OleDb
Imports System.Math
Imports Google.Apis.Calendar.v3.Data
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports DAO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPreference
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares each control of the preferences form as a field so that the rest of this partial
    ''' class can reach it by name. Because every field is WithEvents, any method in the class with
    ''' a Handles clause naming one of them is bound to its events, and that binding follows the
    ''' field if it is reassigned. The fields stay Nothing until the designer's initialization code
    ''' creates them, so they cannot be used before that runs.
    ''' </summary>
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPage_KeyWords As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer_KeyWordsTab As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridViewStat As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel_keywords As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox_KeyWords As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so any code that
    ''' updates this bar or ProgressBar_BddVerif must keep its values within the configured range.
    ''' </summary>
    Friend WithEvents ProgressBar_keywords As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_Update_Keywords As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Text_replace As System.Windows.Forms.TextBox
    Friend WithEvents Text_expression As System.Windows.Forms.TextBox
    Friend WithEvents Button_Fill_DGV As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_BddVerif As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_BddVerif As System.Windows.Forms.Label
    Friend WithEvents Button_actualiseAutoCompleteKW As System.Windows.Forms.Button
    Friend WithEvents TextBox_MaxFA As System.Windows.Forms.TextBox
    Friend WithEvents Label37_FA As System.Windows.Forms.Label
    Friend WithEvents CheckBox_alertFA As System.Windows.Forms.CheckBox
    Friend WithEvents BtnUT_DSM5 As System.Windows.Forms.Button
    Friend WithEvents BtnUT_documents As System.Windows.Forms.Button
    Friend WithEvents BtnUT_echelle As System.Windows.Forms.Button

    ''' <summary>
    ''' A field declared with Dim in a class is private and starts as Nothing until some method
    ''' assigns it.
    ''' </summary>
    Dim NomBaseAccess As String

End Class
