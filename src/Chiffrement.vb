''' <summary>
''' Empreinte MD5 d'un texte, en hexadécimal (contrôle de l'édition du programme).
''' </summary>
Module Chiffrement

    Function MD55(ByVal TEXTE As String) As String
        Using ALGORITHME As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(ALGORITHME.ComputeHash(System.Text.Encoding.UTF8.GetBytes(TEXTE))).Replace("-", "").ToLower()
        End Using
    End Function

End Module
