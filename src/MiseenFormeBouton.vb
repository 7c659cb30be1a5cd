''' <summary>
''' Présentation des boutons d'action et leur mise en évidence sous la souris.
''' </summary>
Module MiseenFormeBouton

    Private ReadOnly COULEUR_NORMALE As Color = Color.WhiteSmoke
    Private ReadOnly COULEUR_SURVOL As Color = Color.LightSteelBlue

    Sub MSF_BUTT_DEFAULT(ByVal BOUTON As Button)
        BOUTON.FlatStyle = FlatStyle.Flat
        BOUTON.FlatAppearance.BorderColor = Color.SteelBlue
        BOUTON.BackColor = COULEUR_NORMALE
    End Sub

    ' Attachées à MouseMove / MouseLeave, ou appelées directement avec un EventArgs.
    Sub ALL_CONTROLS_MOUSE_MOVE(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Control).BackColor = COULEUR_SURVOL
    End Sub

    Sub ALL_CONTROLS_MOUSE_LEAVE(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Control).BackColor = COULEUR_NORMALE
    End Sub

End Module
