' Licence dialog: one button sends a licence request for this machine and then ends the program
' whatever the result. The other compares a typed key with the key derived from this machine's
' hardware ID and saves it in settings when they match.
Namespace spinlink
Public Class FrmDemandeLicence

    Private Sub BtnEnvoyer_Click(sender As Object, e As EventArgs) Handles BtnEnvoyer.Click
        Dim nom = txtNom.Text.Trim()
        Dim prenom = txtPrenom.Text.Trim()
        Dim mail = txtMail.Text.Trim()

        If nom = "" OrElse prenom = "" OrElse mail = "" Then
            MsgBox("Veuillez renseigner tous les champs.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If EnvoyerDemandeDemarrage(nom, prenom, mail) Then
            MsgBox("La demande a été envoyée avec succès.", MsgBoxStyle.Information)
            Me.Close()
            ' The program also ends after a successful request, so the key that arrives by mail is
            ' entered on a later start.
            Environment.Exit(0)
        Else
            MsgBox("Échec de l'envoi de la demande.", MsgBoxStyle.Critical)
            Environment.Exit(0)
        End If
    End Sub

    Private Sub BtnValiderCle_Click(sender As Object, e As EventArgs) Handles BtnValiderCle.Click
        Dim cleValide As String = GenererCle(GetHardwareID())
        Dim cleSaisie As String = TextBoxCleSaisie.Text.Trim()
        If cleSaisie = cleValide Then
            My.Settings.licence = cleSaisie
            My.Settings.Save()
            MessageBox.Show("Clé valide.", "Succès", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Clé invalide, vérifiez votre saisie.", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


End Class
End Namespace
