Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Acces() As String
            Get
                Return CType(Me("Acces"), String)
            End Get
            Set
                Me("Acces") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property activate() As String
            Get
                Return CType(Me("activate"), String)
            End Get
            Set
                Me("activate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property alert() As Boolean
            Get
                Return CType(Me("alert"), Boolean)
            End Get
            Set
                Me("alert") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property appelmasque() As String
            Get
                Return CType(Me("appelmasque"), String)
            End Get
            Set
                Me("appelmasque") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CheminAcces() As String
            Get
                Return CType(Me("CheminAcces"), String)
            End Get
            Set
                Me("CheminAcces") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Cle() As String
            Get
                Return CType(Me("Cle"), String)
            End Get
            Set
                Me("Cle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CodeLicence() As String
            Get
                Return CType(Me("CodeLicence"), String)
            End Get
            Set
                Me("CodeLicence") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property crash() As Boolean
            Get
                Return CType(Me("crash"), Boolean)
            End Get
            Set
                Me("crash") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")> _
        Public Property CurrentFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("CurrentFont"), Global.System.Drawing.Font)
            End Get
            Set
                Me("CurrentFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("7")> _
        Public Property DaysInterBackup() As String
            Get
                Return CType(Me("DaysInterBackup"), String)
            End Get
            Set
                Me("DaysInterBackup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property dLimite() As String
            Get
                Return CType(Me("dLimite"), String)
            End Get
            Set
                Me("dLimite") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property email() As String
            Get
                Return CType(Me("email"), String)
            End Get
            Set
                Me("email") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property emailclient() As String
            Get
                Return CType(Me("emailclient"), String)
            End Get
            Set
                Me("emailclient") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ExportationQIF() As Boolean
            Get
                Return CType(Me("ExportationQIF"), Boolean)
            End Get
            Set
                Me("ExportationQIF") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ExportationRemise() As Boolean
            Get
                Return CType(Me("ExportationRemise"), Boolean)
            End Get
            Set
                Me("ExportationRemise") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormH() As Integer
            Get
                Return CType(Me("FormH"), Integer)
            End Get
            Set
                Me("FormH") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FormStartLocationManual() As Boolean
            Get
                Return CType(Me("FormStartLocationManual"), Boolean)
            End Get
            Set
                Me("FormStartLocationManual") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormW() As Integer
            Get
                Return CType(Me("FormW"), Integer)
            End Get
            Set
                Me("FormW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormX() As Integer
            Get
                Return CType(Me("FormX"), Integer)
            End Get
            Set
                Me("FormX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormY() As Integer
            Get
                Return CType(Me("FormY"), Integer)
            End Get
            Set
                Me("FormY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("velrinix.chm")> _
        Public Property helpfile() As String
            Get
                Return CType(Me("helpfile"), String)
            End Get
            Set
                Me("helpfile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property identifiantWeb() As String
            Get
                Return CType(Me("identifiantWeb"), String)
            End Get
            Set
                Me("identifiantWeb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property indicatif() As String
            Get
                Return CType(Me("indicatif"), String)
            End Get
            Set
                Me("indicatif") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("fr")> _
        Public Property langue() As String
            Get
                Return CType(Me("langue"), String)
            End Get
            Set
                Me("langue") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("01/01/0001 00:00:00")> _
        Public Property LastDateBackup() As Date
            Get
                Return CType(Me("LastDateBackup"), Date)
            End Get
            Set
                Me("LastDateBackup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastFolderBackup() As String
            Get
                Return CType(Me("LastFolderBackup"), String)
            End Get
            Set
                Me("LastFolderBackup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("01/01/1970 00:00:00")> _
        Public Property LastQif() As Date
            Get
                Return CType(Me("LastQif"), Date)
            End Get
            Set
                Me("LastQif") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property licence2() As String
            Get
                Return CType(Me("licence2"), String)
            End Get
            Set
                Me("licence2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property licenceActivation() As Integer
            Get
                Return CType(Me("licenceActivation"), Integer)
            End Get
            Set
                Me("licenceActivation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_Banque() As Boolean
            Get
                Return CType(Me("List_Banque"), Boolean)
            End Get
            Set
                Me("List_Banque") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_cheque() As Boolean
            Get
                Return CType(Me("List_cheque"), Boolean)
            End Get
            Set
                Me("List_cheque") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_Compte() As Boolean
            Get
                Return CType(Me("List_Compte"), Boolean)
            End Get
            Set
                Me("List_Compte") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_date() As Boolean
            Get
                Return CType(Me("List_date"), Boolean)
            End Get
            Set
                Me("List_date") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_Id() As Boolean
            Get
                Return CType(Me("List_Id"), Boolean)
            End Get
            Set
                Me("List_Id") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_Nom() As Boolean
            Get
                Return CType(Me("List_Nom"), Boolean)
            End Get
            Set
                Me("List_Nom") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_Prenom() As Boolean
            Get
                Return CType(Me("List_Prenom"), Boolean)
            End Get
            Set
                Me("List_Prenom") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_rem() As Boolean
            Get
                Return CType(Me("List_rem"), Boolean)
            End Get
            Set
                Me("List_rem") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_Tarif() As Boolean
            Get
                Return CType(Me("List_Tarif"), Boolean)
            End Get
            Set
                Me("List_Tarif") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property List_type() As Boolean
            Get
                Return CType(Me("List_type"), Boolean)
            End Get
            Set
                Me("List_type") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property MakeManualBackup() As Boolean
            Get
                Return CType(Me("MakeManualBackup"), Boolean)
            End Get
            Set
                Me("MakeManualBackup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property noproxy() As Boolean
            Get
                Return CType(Me("noproxy"), Boolean)
            End Get
            Set
                Me("noproxy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property option_color_texte() As Global.System.Drawing.Color
            Get
                Return CType(Me("option_color_texte"), Global.System.Drawing.Color)
            End Get
            Set
                Me("option_color_texte") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property option_police() As String
            Get
                Return CType(Me("option_police"), String)
            End Get
            Set
                Me("option_police") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property option_rendermode() As Global.System.Windows.Forms.ToolStripRenderMode
            Get
                Return CType(Me("option_rendermode"), Global.System.Windows.Forms.ToolStripRenderMode)
            End Get
            Set
                Me("option_rendermode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property option_taille_police() As Integer
            Get
                Return CType(Me("option_taille_police"), Integer)
            End Get
            Set
                Me("option_taille_police") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property option_transparence() As Integer
            Get
                Return CType(Me("option_transparence"), Integer)
            End Get
            Set
                Me("option_transparence") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property passwordremember() As Boolean
            Get
                Return CType(Me("passwordremember"), Boolean)
            End Get
            Set
                Me("passwordremember") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SyncDokiliko() As Boolean
            Get
                Return CType(Me("SyncDokiliko"), Boolean)
            End Get
            Set
                Me("SyncDokiliko") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SyncGCal() As Boolean
            Get
                Return CType(Me("SyncGCal"), Boolean)
            End Get
            Set
                Me("SyncGCal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property synchroOutlook() As Boolean
            Get
                Return CType(Me("synchroOutlook"), Boolean)
            End Get
            Set
                Me("synchroOutlook") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SyncMatch() As Boolean
            Get
                Return CType(Me("SyncMatch"), Boolean)
            End Get
            Set
                Me("SyncMatch") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SyncOutlook() As Boolean
            Get
                Return CType(Me("SyncOutlook"), Boolean)
            End Get
            Set
                Me("SyncOutlook") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property typeLicence() As String
            Get
                Return CType(Me("typeLicence"), String)
            End Get
            Set
                Me("typeLicence") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Version() As String
            Get
                Return CType(Me("Version"), String)
            End Get
            Set
                Me("Version") = value
            End Set
        End Property
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.logiciel-cabinet.example/~velrinix/")> _
        Public Property siteweb() As String
            Get
                Return CType(Me("siteweb"), String)
            End Get
            Set
                Me("siteweb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.logiciel-cabinet.example/~pratiques/")> _
        Public Property urlQuestionnaire() As String
            Get
                Return CType(Me("urlQuestionnaire"), String)
            End Get
            Set
                Me("urlQuestionnaire") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://api.dokiliko.com/doctors/appointments")> _
        Public Property urlDokiliko() As String
            Get
                Return CType(Me("urlDokiliko"), String)
            End Get
            Set
                Me("urlDokiliko") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://www.clicrdv.com/api/v1")> _
        Public Property urlClicRDV() As String
            Get
                Return CType(Me("urlClicRDV"), String)
            End Get
            Set
                Me("urlClicRDV") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("mail.infomaniak.ch")> _
        Public Property smtpHost() As String
            Get
                Return CType(Me("smtpHost"), String)
            End Get
            Set
                Me("smtpHost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("587")> _
        Public Property smtpPort() As Integer
            Get
                Return CType(Me("smtpPort"), Integer)
            End Get
            Set
                Me("smtpPort") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.VelriNix.My.MySettings
            Get
                Return Global.VelriNix.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
