''' <summary>
''' Holds one set of text formatting values (a font family, a size, two colours and four on/off
''' flags) as plain pass-through properties with no checks, so callers can read or overwrite each
''' value independently and in any order.
''' </summary>
Public Class Style_selection

    ''' <summary>
    ''' Stays Nothing until police is set, so readers must handle a missing font family.
    ''' </summary>
    Private _mpolice As FontFamily
    ''' <summary>
    ''' Starts at zero; the setter stores any Single, including negative or NaN values.
    ''' </summary>
    Private _mtaille As Single
    ''' <summary>
    ''' Both colour fields hold the default Color structure value until assigned.
    ''' </summary>
    Private _mcouleur As Color
    Private _mcouleurfond As Color
    ''' <summary>
    ''' All four Boolean flags start False, so a new instance has none switched on.
    ''' </summary>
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
