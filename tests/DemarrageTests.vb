Imports Microsoft.Win32

''' <summary>
''' Checks what the main window's first Show does to the registry and the settings: it copies
''' machine-wide keys to the current user, and it either picks a database path or keeps one. The
''' fixture does not inherit TestsDeFenetres, so it does its own clean start and afterwards neither
''' stops the message answerer nor checks window exceptions.
''' </summary>
<TestFixture>
Public Class DemarrageTests

    <SetUp>
    Public Sub Preparer()
        DemarrageVierge()
    End Sub

    <Test>
    Public Sub LeDemarrageCopieLesClefsDuPosteVersLUtilisateur()
        ' The values are written under the local machine only. The assertions read them from the
        ' current user, so they can only have got there through the start.
        Dim logiciel = Registry.LocalMachine.CreateSubKey("SOFTWARE\Quanelor Vte Susp")
        For Each nom In {"DrvSer", "RefTypEmp", "RefCodEmp", "RefTypSus", "RefCodSus", "DosMat1", "DosMat2", "DosMat3", "DosMod1", "DosMod2", "DosMod3", "NbrAcc", "DayYet", "MulFir"}
            logiciel.SetValue(nom, "v-" & nom)
        Next
        Dim contact = Registry.LocalMachine.CreateSubKey("SOFTWARE\AppData")
        For Each nom In {"User Name", "Company", "Function", "Address", "Tel", "Fax", "Mobile", "Mail", "Site"}
            contact.SetValue(nom, "c-" & nom)
        Next

        Demarrer()

        Assert.AreEqual("v-DrvSer", Registry.CurrentUser.OpenSubKey("SOFTWARE\Quanelor Vte Susp").GetValue("DrvSer"))
        Assert.AreEqual("v-MulFir", Registry.CurrentUser.OpenSubKey("SOFTWARE\Quanelor Vte Susp").GetValue("MulFir"))
        Assert.AreEqual("c-User Name", Registry.CurrentUser.OpenSubKey("SOFTWARE\AppData").GetValue("User Name"))
        Assert.AreEqual("c-Site", Registry.CurrentUser.OpenSubKey("SOFTWARE\AppData").GetValue("Site"))
    End Sub

    <Test>
    Public Sub SansCheminLeDemarrageEnregistreUnCheminParDefaut()
        Demarrer()

        ' With no path stored, the start writes a non-empty default under the current user, and
        ' the setting holds the same value.
        Dim enregistre = Registry.CurrentUser.OpenSubKey("SOFTWARE\Quanelor Consult\Quanelor VSP").GetValue("Path BDD")
        Assert.IsNotEmpty(CStr(enregistre))
        Assert.AreEqual(enregistre, Reglages.lblPathMDB)
    End Sub

    <Test>
    Public Sub UnCheminDejaEnregistreEstGarde()
        ' Takes the HOME variable, so this path expects a Unix-style environment.
        Dim chemin = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "autre.db")
        Registry.CurrentUser.CreateSubKey("SOFTWARE\Quanelor Consult\Quanelor VSP").SetValue("Path BDD", chemin)

        Demarrer()

        Assert.AreEqual(chemin, Reglages.lblPathMDB)
        Assert.AreEqual(chemin, Registry.CurrentUser.OpenSubKey("SOFTWARE\Quanelor Consult\Quanelor VSP").GetValue("Path BDD"))
    End Sub

End Class
