Namespace spinlink
Public Class Form1

    ' Taille d'un tableau plein : elle doit rester sous le gain de 36 pour que ComputeStake finisse.
    Public Shared nbTableauPlein As Integer = 12
    Public Shared miseCumulee As Integer

    Private Sub BtnValider_Click(sender As Object, e As EventArgs) Handles BtnValider.Click
        Dim numero As Integer
        If Not Integer.TryParse(txtNumero.Text.Trim(), numero) Then
            MsgBox("Veuillez saisir le numéro sorti.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Un numéro du tableau qui sort gagne et rembourse tout ce qui a été misé.
        If RemoveNumber(numero) Then
            miseCumulee = 0
        Else
            LoadRow(numero)
        End If
        lblTableau.Text = String.Join(" ", _pickedNumbers)
        ' Une unité sur chaque numéro du tableau, au gain de 36.
        lblMise.Text = ComputeStake(1, _pickedNumbers.Count, miseCumulee, 36).ToString()
    End Sub

End Class
End Namespace
