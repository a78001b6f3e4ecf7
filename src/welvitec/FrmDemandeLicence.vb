' A licence form offers two paths: sending the name, first name and mail as a start request
' through ModuleLicence, or checking a typed key against one built from this machine's hardware
' ID. A matching key is saved to the settings. Sending ends the whole process whatever the
' outcome, while the key path only closes the form.
Namespace welvitec
Public Class FrmDemandeLicence

    Private Async Sub BtnEnvoyer_Click(sender As Object, e As EventArgs) Handles BtnEnvoyer.Click
        Dim nom As String = txtNom.Text.Trim()
        Dim prenom As String = txtPrenom.Text.Trim()
        Dim mail As String = txtMail.Text.Trim()

        ' Validation basique (vérifie qu'aucun champ n'est vide)
        If nom = "" OrElse prenom = "" OrElse mail = "" Then
            MsgBox("Veuillez remplir correctement tous les champs avant d'envoyer.", vbExclamation)
            Exit Sub
        End If

        ' Awaiting keeps the form responsive, and the check above guarantees no field sent is
        ' empty.
        Dim succes As Boolean = Await ModuleLicence.EnvoyerDemandeDemarrage(nom, prenom, mail)

        If succes Then
            ' Si la demande a abouti, on ferme et on quitte
            Me.Close()
            ' Environment.Exit ends the process right after closing, as it also does on failure
            ' below.
            Environment.Exit(0)
        Else
            MsgBox("Impossible d'envoyer votre demande pour le moment. Veuillez vérifier votre connexion internet et réessayer plus tard.", MsgBoxStyle.Critical)
            Environment.Exit(0)
        End If
    End Sub

    Private Sub BtnValiderCle_Click(sender As Object, e As EventArgs) Handles BtnValiderCle.Click
        ' The expected key is recomputed from the hardware ID on every click, so only the key
        ' derived from this machine's ID matches.
        Dim CleGeneree As String = ModuleLicence.GenererCle(ModuleLicence.GetHardwareID())
        Dim cleSaisie As String = TextBoxCleSaisie.Text.Trim()

        ' Only the trimmed entry is compared; on a mismatch, settings stay untouched and the form
        ' stays open.
        If cleSaisie = CleGeneree Then
            My.Settings.licence = cleSaisie
            My.Settings.Save()
            MessageBox.Show("Licence activée avec succès ! Vous pouvez venir pour la validation de votre licence a 100% ", "Activation Reussi", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Returning OK lets a caller of ShowDialog tell that activation succeeded.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Clé invalide. Veuillez nous contacter.", "Erreur d'activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
End Namespace
