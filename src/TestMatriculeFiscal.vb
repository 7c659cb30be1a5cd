''' <summary>
''' Règles de l'identifiant des bénéficiaires : matricule fiscal (type 1 : 7 chiffres, clef de
''' contrôle, code TVA, catégorie, établissement), C.I.N (type 2), passeport (3) ou autre (4).
''' </summary>
Module TestMatriculeFiscal

    ''' <summary>
    ''' The string holds 23 letters, one for each remainder of a division by 23, indexed from 0.
    ''' </summary>
    Private Const LETTRES_CLEF As String = "ABCDEFGHJKLMNPQRSTVWXYZ"

    ''' <summary>Vrai quand CLEF est la lettre de contrôle du numéro à 7 chiffres.</summary>
    Function MATRICULE_TRUE_FALSE(ByVal NUMERO As Double, ByVal CLEF As String) As Boolean
        ' A number of eight or more digits, or a negative one, formats longer than seven
        ' characters and fails the next test.
        Dim CHIFFRES As String = Format(NUMERO, "0000000")
        If CHIFFRES.Length <> 7 Then Return False
        Dim SOMME As Integer = 0
        For i As Integer = 0 To 6
            ' Weights run from 7 down to 1: for 1234567 the sum is 84, and 84 Mod 23 = 15, which
            ' selects R.
            SOMME += Val(CHIFFRES(i)) * (7 - i)
        Next
        Return LETTRES_CLEF(SOMME Mod 23) = CLEF
    End Function

    ' L'identifiant sans "/" ni espaces.
    Private Function IDENTIFIANT_NETTOYE(ByVal NUMERO As Object) As String
        Return (NUMERO & "").Replace("/", "").Replace(" ", "")
    End Function

    ''' <summary>Vrai quand l'identifiant est complet et bien formé pour son type.</summary>
    Function TEST_STRUCTURE_MF_COMPLETE(ByVal TYPE As Object, ByVal NUMERO As Object) As Boolean
        Dim IDENT As String = IDENTIFIANT_NETTOYE(NUMERO)
        Select Case (TYPE & "").Trim
            Case "1"
                ' 1234567/R/A/M/000 cleans to 1234567RAM000, fits the 13-character pattern, and
                ' its key R matches; AndAlso skips the key check when the pattern fails.
                Return IDENT Like "#######[A-Z][APBDN][MPCNE]###" AndAlso MATRICULE_TRUE_FALSE(CDbl(Left(IDENT, 7)), Mid(IDENT, 8, 1))
            Case "2"
                Return IDENT Like "########"
            Case "3", "4"
                Return IDENT <> ""
            Case Else
                Return False
        End Select
    End Function

    Private Function EST_MATRICULE(ByVal TYPE As Object) As Boolean
        Return (TYPE & "").Trim = "1"
    End Function

    Function IDENTIFIANT_NUMERO(ByVal TYPE As Object, ByVal NUMERO As Object) As String
        If EST_MATRICULE(TYPE) Then Return Left(IDENTIFIANT_NETTOYE(NUMERO), 7)
        ' Other types get the identifier back as given, slashes and spaces included.
        Return NUMERO & ""
    End Function

    Function IDENTIFIANT_CLEF(ByVal TYPE As Object, ByVal NUMERO As Object) As String
        ' Mid past the end returns an empty string, so a short identifier yields empty parts
        ' rather than an error.
        If EST_MATRICULE(TYPE) Then Return Mid(IDENTIFIANT_NETTOYE(NUMERO), 8, 1)
        Return ""
    End Function

    Function IDENTIFIANT_TVA(ByVal TYPE As Object, ByVal NUMERO As Object) As String
        If EST_MATRICULE(TYPE) Then Return Mid(IDENTIFIANT_NETTOYE(NUMERO), 9, 1)
        Return ""
    End Function

    Function IDENTIFIANT_CATEG(ByVal TYPE As Object, ByVal NUMERO As Object) As String
        If EST_MATRICULE(TYPE) Then Return Mid(IDENTIFIANT_NETTOYE(NUMERO), 10, 1)
        Return ""
    End Function

    Function IDENTIFIANT_ETAB(ByVal TYPE As Object, ByVal NUMERO As Object) As String
        If EST_MATRICULE(TYPE) Then Return Mid(IDENTIFIANT_NETTOYE(NUMERO), 11, 3)
        Return ""
    End Function

End Module
