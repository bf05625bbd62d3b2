''' <summary>
''' Holds one set of text formatting values (a FontFamily, a Single, two Color values and four
''' Boolean flags) as plain get/set properties with no validation, events or derived values, so
''' callers get back exactly what they assigned and must apply the settings themselves.
''' </summary>
Public Class Style_selection2

    ''' <summary>
    ''' Stays Nothing until police is assigned, so readers of police must handle a missing
    ''' FontFamily.
    ''' </summary>
    Private _mpolice As FontFamily

    Public Property police() As FontFamily
        Get
            Return Me._mpolice
        End Get
        Set(ByVal value As FontFamily)
            Me._mpolice = value
        End Set
    End Property

    ''' <summary>
    ''' Starts at 0 and accepts any Single, including negative values or NaN, because no range check
    ''' is made.
    ''' </summary>
    Private _mtaille As Single

    Public Property taille() As Single
        Get
            Return Me._mtaille
        End Get
        Set(ByVal value As Single)
            Me._mtaille = value
        End Set
    End Property

    ''' <summary>
    ''' Until assigned, this holds the default Color value, Color.Empty, which differs from every
    ''' named or ARGB color.
    ''' </summary>
    Private _mcouleur As Color

    Public Property couleur() As Color
        Get
            Return Me._mcouleur
        End Get
        Set(ByVal value As Color)
            Me._mcouleur = value
        End Set
    End Property

    Private _mcouleurfond As Color

    Public Property couleur_fond() As Color
        Get
            Return Me._mcouleurfond
        End Get
        Set(ByVal value As Color)
            Me._mcouleurfond = value
        End Set
    End Property

    ''' <summary>
    ''' The four Boolean flags start False and are independent, so setting one never changes
    ''' another.
    ''' </summary>
    Private _mgras As Boolean

    Public Property gras() As Boolean
        Get
            Return Me._mgras
        End Get
        Set(ByVal value As Boolean)
            Me._mgras = value
        End Set
    End Property

    Private _mitalic As Boolean

    Public Property italic() As Boolean
        Get
            Return Me._mitalic
        End Get
        Set(ByVal value As Boolean)
            Me._mitalic = value
        End Set
    End Property

    Private _msouligne As Boolean

    Public Property souligne() As Boolean
        Get
            Return Me._msouligne
        End Get
        Set(ByVal value As Boolean)
            Me._msouligne = value
        End Set
    End Property
    Private _mbarre As Boolean

    Public Property barre() As Boolean
        Get
            Return Me._mbarre
        End Get
        Set(ByVal value As Boolean)
            Me._mbarre = value
        End Set
    End Property
End Class
