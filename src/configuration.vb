' Small shared-state holders: a display-settings bag, a registry of open tit_editeur windows with
' a close-all routine, a search-window counter and a search record. In Forms, NewForm stores each
' new tit_editeur in a shared Collection and subscribes to its ExitApplication event. When any of
' them raises that event, ExitApp closes the stored windows from the last added back to the first.
#Region "imports"
#End Region
#Region "class configuration"
''' <summary>
''' Plain property bag with no validation. Members never set keep their type defaults: 0 for the
''' integers, Nothing for police_configuration and Color.Empty for the color.
''' </summary>
Public Class configuration
    Private _mtransparence_configuration As Integer

    Public Property transparence_configuration As Integer
        Get
            Return _mtransparence_configuration
        End Get
        Set(ByVal value As Integer)
            _mtransparence_configuration = value
        End Set
    End Property


    Private _mpolice_configuration As String

    Public Property police_configuration As String
        Get
            Return _mpolice_configuration
        End Get
        Set(ByVal value As String)
            _mpolice_configuration = value
        End Set
    End Property


    Private _mtaillle_police_configuration As Integer

    Public Property taille_configuration As Integer
        Get
            Return _mtaillle_police_configuration
        End Get
        Set(ByVal value As Integer)
            _mtaillle_police_configuration = value
        End Set
    End Property


    Private _mcouleur_police_configuration As Color

    Public Property couleur_configuration As Color
        Get
            Return _mcouleur_police_configuration
        End Get
        Set(ByVal value As Color)
            _mcouleur_police_configuration = value
        End Set
    End Property


    Private _mrender_mode As ToolStripRenderMode

    Public Property render_mode As ToolStripRenderMode
        Get
            Return _mrender_mode
        End Get
        Set(ByVal value As ToolStripRenderMode)
            _mrender_mode = value
        End Set
    End Property

End Class

Public Class Forms

    ''' <summary>
    ''' A VB Collection keyed by each form's hash code as a string. It is 1-based, which is why
    ''' ExitApp indexes from Count down to 1.
    ''' </summary>
    Public Shared m_Forms As New Collection
    ''' <summary>
    ''' Starts at 1, and NewForm adds one before building each form, so after the first call it
    ''' reads 2. Nothing in this class lowers it.
    ''' </summary>
    Public Shared m_FormsCrees As Integer = 1
    ''' <summary>
    ''' ExitApp checks this after each Close; once it is True the loop stops and the remaining forms
    ''' stay open.
    ''' </summary>
    Public Shared m_CancelExit As Boolean = False

    Public Shared Sub NewForm(ByVal Titre As String, ByVal appelant As RichTextBox, ByVal idappelant As Integer, ByVal id_client As String)
        Try
            m_FormsCrees += 1
            Dim nouvelleForm As New tit_editeur
            nouvelleForm.appelant = appelant
            nouvelleForm.idAppelant = idappelant
            nouvelleForm.id_client = id_client
            ' Collection.Add throws on a duplicate key, which lands in the Catch below like any
            ' other failure.
            m_Forms.Add(nouvelleForm, nouvelleForm.GetHashCode.ToString)
            nouvelleForm.Text = Titre
            ' Subscribing before Show lets any of these windows, once visible, close all
            ' registered forms through MainForm_ExitApplication.
            AddHandler nouvelleForm.ExitApplication, AddressOf MainForm_ExitApplication
            nouvelleForm.titRichTxtCtrl.Rtf = appelant.Rtf
            nouvelleForm.Show()
        Catch ex As Exception
            langue.message(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ' Generic Exit routine to close all the forms
    Public Shared Sub ExitApp()
        Dim X As Integer
        Dim OpenForms As Integer
        Dim f As tit_editeur
        Try
            OpenForms = m_Forms.Count
            ' Walking backwards keeps the lower indices valid if closing a form removes it from
            ' m_Forms during the loop.
            For X = OpenForms To 1 Step -1
                f = m_Forms.Item(X)
                ' Call .Close. Display no messages. Attempt to close the form if
                '    the form's code doesn't cancel .close
                f.Close()
                ' Stop trying to close the forms if the form's code cancelled .close
                If m_CancelExit Then Exit Sub
            Next X
        Catch ex As Exception  ' Trap unexpected errors such as 
            ' bad form saves. Otherwise, the user may not be able to exit.
            MessageBox.Show(ex.Message, ex.Source, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()  ' Force exit.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Its empty Catch keeps an error from ExitApp from reaching the form that raised the event.
    ''' </summary>
    Public Shared Sub MainForm_ExitApplication(ByVal sender As Object, _
        ByVal e As System.EventArgs)
        Try
            ExitApp()
        Catch
        End Try
    End Sub

End Class

Public Class Form_Frecherche
    ''' <summary>
    ''' Shared counter starting at 0, with one value for the whole program.
    ''' </summary>
    Public Shared m_Forms_recherche_crees As Integer = 0

End Class

''' <summary>
''' Holds a search string and the two integers depart and longueur_ndepart, all set and read without
''' checks.
''' </summary>
Public Class occurence_recherche
    Private _mexpression_recherche As String
    ''' <summary>
    ''' Shared, unlike the other members, so every instance reads and writes the same value.
    ''' </summary>
    Public Shared _mfenetre_demande As Integer
    Public Property expression_recherchee As String
        Get
            Return _mexpression_recherche
        End Get
        Set(ByVal value As String)
            _mexpression_recherche = value
        End Set
    End Property

    Private _mdepart As Integer

    Public Property depart As Integer
        Get
            Return _mdepart
        End Get
        Set(ByVal value As Integer)
            _mdepart = value
        End Set
    End Property

    Private _mlongueur_ndepart As Integer

    Public Property longueur_ndepart As Integer
        Get
            Return _mlongueur_ndepart
        End Get
        Set(ByVal value As Integer)
            _mlongueur_ndepart = value
        End Set
    End Property

End Class

#End Region
