''' <summary>
''' Repere
''' </summary>

Public Class Repere
    ''' <summary>
    ''' Empty unless the five-argument or six-argument constructor, or the IdCode property, sets it;
    ''' Reperes.Ajouter may replace it with a generated code such as "@¤IDREP1@".
    ''' </summary>
    Private midCode As String
    Private mNom As String
    Private mCommentaire As String
    Private mValeur As Double
    ''' <summary>
    ''' Every constructor except the last leaves this at -1; Reperes.Ajouter overwrites it with its
    ''' own IdQuantitatif argument anyway.
    ''' </summary>
    Private mIdQuantitatif As Integer
    Private mblnASupprimer As Boolean
    Public Property IdCode() As String
        Get
            Return (midCode)
        End Get
        Set(ByVal Value As String)
            midCode = Value
        End Set
    End Property
    Public Property Nom() As String
        Get
            Return (mNom)
        End Get

        Set(ByVal Value As String)
            mNom = Value

        End Set
    End Property
    Public Property Valeur() As Double

        Get
            Return (mValeur)
        End Get
        Set(ByVal Value As Double)
            mValeur = Value
        End Set
    End Property
    Public Property Commentaire() As String
        Get
            Return (mCommentaire)
        End Get
        Set(ByVal Value As String)
            mCommentaire = Value
        End Set
    End Property

    Public Property IdQuantitatif() As Integer
        Get
            Return (mIdQuantitatif)
        End Get
        Set(ByVal Value As Integer)
            mIdQuantitatif = Value
        End Set
    End Property

    Public Property ASupprimer() As Boolean
        Get
            Return mblnASupprimer
        End Get
        Set(ByVal value As Boolean)
            mblnASupprimer = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults are empty strings, a value of 0.0, IdQuantitatif -1 and the delete flag False; the
    ''' other constructors start from the same defaults.
    ''' </summary>
    Public Sub New()
        midCode = ""
        mNom = ""
        mCommentaire = ""
        mValeur = 0.0
        mIdQuantitatif = -1
        mblnASupprimer = False

    End Sub
    Public Sub New(ByVal Nom As String)

        midCode = ""
        mNom = Nom
        mCommentaire = ""
        mValeur = 0.0
        mIdQuantitatif = -1
        mblnASupprimer = False

    End Sub
    Public Sub New(ByVal Nom As String, ByVal commentaire As String)
        midCode = ""
        mNom = Nom
        ' Comments longer than 20 characters become their first 17 characters plus "...", exactly
        ' 20 in all: a 25-character comment yields 17 + 3 = 20, and a 20-character one is kept
        ' whole. commentaire must not be Nothing here, because .Length is read.
        mCommentaire = IIf(commentaire.Length > 20, Microsoft.VisualBasic.Left(commentaire, 17) & "...", commentaire)
        mValeur = 0.0
        mIdQuantitatif = -1
        mblnASupprimer = False
    End Sub

    Public Sub New(ByVal Nom As String, ByVal commentaire As String, ByVal valeur As Double)
        midCode = ""
        mNom = Nom
        mCommentaire = IIf(commentaire.Length > 20, Microsoft.VisualBasic.Left(commentaire, 17) & "...", commentaire)
        mValeur = valeur
        mIdQuantitatif = -1
        mblnASupprimer = False

    End Sub

    Public Sub New(ByVal Nom As String, ByVal commentaire As String, ByVal valeur As Double, ByVal Idecode As String)
        midCode = Idecode
        mNom = Nom
        ' Only this overload turns a Nothing comment into "", so the length test below cannot fail
        ' on it.
        If commentaire Is Nothing Then commentaire = ""
        mCommentaire = IIf(commentaire.Length > 20, Microsoft.VisualBasic.Left(commentaire, 17) & "...", commentaire)
        mValeur = valeur
        mIdQuantitatif = -1
        mblnASupprimer = False
    End Sub
    ''' <summary>
    ''' The only overload that takes IdQuantitatif from the caller; the comment is truncated the
    ''' same way as in the other overloads.
    ''' </summary>
    Public Sub New(ByVal Nom As String, ByVal commentaire As String, ByVal valeur As Double, ByVal Idecode As String, ByVal IdQuantitatif As Integer)
        midCode = Idecode
        mNom = Nom
        mCommentaire = IIf(commentaire.Length > 20, Microsoft.VisualBasic.Left(commentaire, 17) & "...", commentaire)
        mValeur = valeur
        mIdQuantitatif = IdQuantitatif
        mblnASupprimer = False
    End Sub

End Class
