Public Class LicenceTests

    <Fact>
    Sub checkLIcence_sans_licence_enregistree_rend_False_sans_requete()
        My.Settings.licence = ""
        Dim resultat As Boolean = True
        Assert.Empty(Fermees(Sub() resultat = spinlink.checkLIcence()))
        Assert.False(resultat)
    End Sub

    <Fact>
    Sub Envoyer_refuse_un_champ_vide_et_garde_la_demande_ouverte()
        Using frm As New spinlink.FrmDemandeLicence()
            frm.Show()
            frm.txtPrenom.Text = " "
            Assert.Single(Fermees(Sub() frm.BtnEnvoyer.PerformClick()))
            Assert.True(frm.Visible)
        End Using
    End Sub

End Class
