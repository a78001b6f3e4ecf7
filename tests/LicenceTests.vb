Imports welvitec

''' <summary>
''' Does not inherit EtatPropre, because only the licence dialog, ModuleLicence and
''' My.Settings.licence are involved. The setting is either checked as unchanged or restored in
''' Finally.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub UneCleFausseEstRefuseeEtLaDemandeResteOuverte()
        Dim avant = My.Settings.licence
        Using dlg As New FrmDemandeLicence()
            dlg.Show()
            dlg.TextBoxCleSaisie.Text = "FAUSSE"
            Dim vues = Modales(Sub() Appeler(dlg, "BtnValiderCle_Click", Nothing, EventArgs.Empty))
            Assert.Equal("Erreur d'activation|Clé invalide. Veuillez nous contacter.", vues.Single())
            Assert.True(dlg.Visible)
            ' A wrong key shows one error box, leaves the dialog open without an OK result and
            ' leaves My.Settings.licence as it was.
            Assert.NotEqual(DialogResult.OK, dlg.DialogResult)
            Assert.Equal(avant, My.Settings.licence)
        End Using
    End Sub

    <Fact>
    Public Sub UnChampVideNEnvoiePasLaDemande()
        Using dlg As New FrmDemandeLicence()
            dlg.txtMail.Text = " "
            Dim vues = Modales(Sub() Appeler(dlg, "BtnEnvoyer_Click", Nothing, EventArgs.Empty))
            Assert.EndsWith("|Veuillez remplir correctement tous les champs avant d'envoyer.", vues.Single())
        End Using
    End Sub

    <Fact>
    Public Sub LaDemandeDeLicenceEchoueSansIdentifiantMateriel()
        Dim resultat As Boolean = True
        ' .Result waits for the task's Boolean; the request is expected to yield False and show
        ' exactly one message box.
        Dim vues = Modales(Sub() resultat = ModuleLicence.EnvoyerDemandeDemarrage("Nom", "Prenom", "a@b.fr").Result)
        Assert.False(resultat)
        Assert.EndsWith("|CachedText261", vues.Single())
    End Sub

    <Fact>
    Public Sub LaVerificationEnLigneRefuse()
        Dim avant = My.Settings.licence
        Try
            My.Settings.licence = ""
            ' An empty licence returns False without any dialog. A non-empty value goes through a
            ' check that is refused and reported in one box.
            Assert.Empty(Modales(Sub() Assert.False(ModuleLicence.checkLIcence())))
            My.Settings.licence = "QUELCONQUE"
            Dim vues = Modales(Sub() Assert.False(ModuleLicence.checkLIcence()))
            Assert.StartsWith("CachedText157|CachedText156", vues.Single())
        Finally
            My.Settings.licence = avant
        End Try
    End Sub
End Class
