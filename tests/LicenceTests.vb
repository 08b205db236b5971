''' <summary>
''' Tests of the licence check and of the licence request form. Each call runs inside Fermees, so
''' any modal box is closed and its title returned, and an empty list means that no box appeared.
''' My.Settings.licence is shared between tests, so each test that reads it sets it first. The test
''' that changes it also clears it in a Finally block.
''' </summary>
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
            ' A first name of a single space counts as empty. Exactly one box must appear and be
            ' closed, and the form must stay open.
            Assert.Single(Fermees(Sub() frm.BtnEnvoyer.PerformClick()))
            Assert.True(frm.Visible)
        End Using
    End Sub

    <Fact>
    Sub checkLIcence_d_une_licence_refusee_par_le_serveur_rend_False()
        ' Binding to port 0 lets the system choose a free loopback port. The port number is read
        ' back and the listener released, so LicenceServer.Demarrer can listen on that port.
        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim port = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
        libre.Stop()
        Dim serveur = LicenceServer.Demarrer(port)
        Try
            ' This points checkLIcence at the local LicenceServer, which answers is_valid false
            ' for every key.
            My.Settings("urlLicence") = "http://127.0.0.1:" & port & "/api/"
            My.Settings.licence = "CLE-FAUSSE"
            Dim resultat As Boolean = True
            Assert.Empty(Fermees(Sub() resultat = spinlink.checkLIcence()))
            Assert.False(resultat)
        Finally
            ' Stopping the server and clearing the key keep the following tests from finding a
            ' stored licence.
            serveur.Stop()
            My.Settings.licence = ""
        End Try
    End Sub

    <Fact>
    Sub Valider_une_cle_fausse_affiche_l_erreur_et_n_enregistre_rien()
        My.Settings.licence = ""
        Using frm As New spinlink.FrmDemandeLicence()
            frm.Show()
            frm.TextBoxCleSaisie.Text = "CLE-FAUSSE"
            Assert.Equal({"Erreur"}, Fermees(Sub() frm.BtnValiderCle.PerformClick()))
            Assert.Equal("", My.Settings.licence)
            ' DialogResult None shows the form was not closed with OK.
            Assert.Equal(DialogResult.None, frm.DialogResult)
        End Using
    End Sub

    <Fact>
    Sub GetHardwareID_joint_les_trois_parties_de_cette_machine()
        Assert.Equal(3, spinlink.GetHardwareID().Split("|"c).Length)
    End Sub

End Class
