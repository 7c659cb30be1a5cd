Namespace My

    Partial Friend Class MyApplication

        ' Sous Mono, Windows Forms lève parfois ses propres exceptions en traitant ses messages
        ' (messages en file pour une fenêtre fille MDI déjà fermée, cellule courante restée sur une
        ' ligne supprimée) : le programme continue. Une exception passée par le code du programme
        ' garde le comportement par défaut.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If Not (e.Exception.StackTrace & "").Contains(" ZalneTra.") Then e.ExitApplication = False
        End Sub

    End Class

End Namespace
