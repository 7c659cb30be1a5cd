''' <summary>
''' Saisie des textes du fichier des douanes, qui est en ASCII.
''' </summary>
Module ContrôleDeSaisieAlphanumériqueASCII

    ''' <summary>Remplace les lettres accentuées par leur lettre simple et retire les autres caractères non ASCII.</summary>
    Function CONVERTIR_ALPHANUMERIQUE_ASCII(ByVal TEXTE As String) As String
        Dim RESULTAT As New System.Text.StringBuilder
        For Each C As Char In TEXTE.Normalize(System.Text.NormalizationForm.FormD)
            If AscW(C) < 128 Then RESULTAT.Append(C)
        Next
        Return RESULTAT.ToString
    End Function

    ''' <summary>KeyPress : lettres, chiffres, espace, touches de contrôle et . , - / ' &amp; ( ).</summary>
    Sub SAISIE_ALPHANUM(ByVal sender As Object, ByVal e As KeyPressEventArgs, ByVal ZONE As TextBox)
        If Char.IsLetterOrDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or " .,-/'&()".Contains(e.KeyChar) Then Exit Sub
        e.Handled = True
    End Sub

End Module
