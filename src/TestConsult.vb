''' <summary>
''' Style_selection holds a set of text-style settings as plain get/set properties with no checks:
''' font family, size, text and background colors, and bold, italic, underline and strikethrough
''' flags. TestConsult checks form text boxes. Callers register each control with a rule name
''' through AjoutTest, which builds two parallel lists that share one index. They then call test,
''' which first resets every registered TextBox to the OK color and then checks each entry against
''' its rule. Failing fields turn red and empty fields given a default turn light blue. test returns
''' False when any field fails or is given a default.
''' </summary>
Public Class Style_selection
    Private _mpolice As FontFamily
    Private _mtaille As Single
    Private _mcouleur As Color
    Private _mcouleurfond As Color
    Private _mgras As Boolean
    Private _mitalic As Boolean
    Private _msouligne As Boolean
    Private _mbarre As Boolean

    Public Property police() As FontFamily
        Get
            Return _mpolice
        End Get
        Set(ByVal value As FontFamily)
            _mpolice = value
        End Set
    End Property
    Public Property taille() As Single
        Get
            Return _mtaille
        End Get
        Set(ByVal value As Single)
            _mtaille = value
        End Set
    End Property
    Public Property couleur() As Color
        Get
            Return _mcouleur
        End Get
        Set(ByVal value As Color)
            _mcouleur = value
        End Set
    End Property
    Public Property couleur_fond() As Color
        Get
            Return _mcouleurfond
        End Get
        Set(ByVal value As Color)
            _mcouleurfond = value
        End Set
    End Property
    Public Property gras() As Boolean
        Get
            Return _mgras
        End Get
        Set(ByVal value As Boolean)
            _mgras = value
        End Set
    End Property
    Public Property italic() As Boolean
        Get
            Return _mitalic
        End Get
        Set(ByVal value As Boolean)
            _mitalic = value
        End Set
    End Property
    Public Property souligne() As Boolean
        Get
            Return _msouligne
        End Get
        Set(ByVal value As Boolean)
            _msouligne = value
        End Set
    End Property
    Public Property barre() As Boolean
        Get
            Return _mbarre
        End Get
        Set(ByVal value As Boolean)
            _mbarre = value
        End Set
    End Property
End Class

''' <summary>
''' Registered objects for the four rules must be TextBoxes, because test casts them directly. Rule
''' names must match exactly, and any other name is skipped.
''' </summary>
Public Class TestConsult
    Private ListeObjet As ArrayList
    Private Listetest As ArrayList
    ''' <summary>
    ''' Reset to True at the start of each test call; any rule that fails sets it to False.
    ''' </summary>
    Private validite As Boolean = True
    Private couleurErreur As Color = Color.Red
    Private couleurOK As Color = Color.White
    Private couleurValDefaut As Color = Color.LightBlue
    ' Création de la listeTest et des ArrayList
    Public Sub New()
        ListeObjet = New ArrayList
        Listetest = New ArrayList
    End Sub
    ''' <summary>
    ''' clear runs first so that colors from an earlier call do not remain on fields that now pass.
    ''' </summary>
    Public Function test() As Boolean
        validite = True
        clear()
        Dim i As Integer
        For i = 0 To ListeObjet.Count - 1
            ' integer
            If Listetest(i).ToString = "integer" Then
                Dim champ As TextBox
                champ = DirectCast(ListeObjet(i), TextBox)
                ' IsNumeric also accepts decimals such as "12.5", so this rule does not require a
                ' whole number.
                If Not IsNumeric(champ.Text) Then
                    champ.BackColor = couleurErreur
                    validite = False
                End If
            End If

            ' An empty field is set to "0" and marked, but still makes the call return False. A
            ' second call then passes, since "0" is numeric.
            If Listetest(i).ToString = "integer si null 0 par default" Then
                Dim champ As TextBox
                champ = DirectCast(ListeObjet(i), TextBox)
                If champ.Text <> "" Then
                    If Not IsNumeric(champ.Text) Then
                        champ.BackColor = couleurErreur
                        validite = False
                    End If
                Else
                    champ.Text = "0"
                    champ.BackColor = couleurValDefaut
                    validite = False
                End If
            End If

            If Listetest(i).ToString = "integer ou null" Then
                Dim champ As TextBox
                champ = DirectCast(ListeObjet(i), TextBox)
                ' IsNumeric("") is False, so an empty field has to be allowed explicitly here.
                If Not (IsNumeric(champ.Text) Or champ.Text = "") Then
                    champ.BackColor = couleurErreur
                    validite = False
                End If
            End If

            ' The value must be numeric and at most 10 characters long; for example, "12345678901"
            ' fails on length. "0" or an empty field becomes "0000000" and passes, and this
            ' overrides the earlier failures, since an empty field fails IsNumeric.
            If Listetest(i).ToString = "n°cheque" Then
                Dim verif As Boolean = True
                Dim champ As TextBox = DirectCast(ListeObjet(i), TextBox)
                If Not IsNumeric(champ.Text) Then
                    champ.BackColor = couleurErreur
                    verif = False
                End If
                If champ.Text.Length > 10 Then
                    champ.BackColor = couleurErreur
                    verif = False
                End If
                If champ.Text = "0" Or champ.Text = "" Then 'si pas de n° on met des zero
                    champ.BackColor = couleurOK
                    champ.Text = "0000000"
                    verif = True
                End If
                If Not verif Then validite = False
            End If
        Next
        Return validite
    End Function

    ' Ajout Test de validité
    Public Sub AjoutTest(ByVal objet As Object, ByVal test As String)
        ListeObjet.Add(objet)
        Listetest.Add(test)
    End Sub
    ''' <summary>
    ''' Only TextBoxes are reset. Any other registered object keeps its color.
    ''' </summary>
    Public Sub clear()
        Dim i As Integer
        For i = 0 To ListeObjet.Count - 1
            If TypeOf ListeObjet(i) Is TextBox Then
                Dim champ As TextBox
                champ = DirectCast(ListeObjet(i), TextBox)
                champ.BackColor = couleurOK
            End If
        Next
    End Sub
End Class
