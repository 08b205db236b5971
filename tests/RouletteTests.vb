''' <summary>
''' Tests of the roulette table logic, run through Roulette's shared members and the default Form1
''' instance. xUnit builds a new instance for each test, so the constructor resets the shared table,
''' the current row and the cumulative stake before every test. Parallel runs are disabled in
''' Fenetres because this state is shared between tests.
''' </summary>
Public Class RouletteTests

    Sub New()
        Roulette._pickedNumbers.Clear()
        Roulette._currentRow = {-1}
        spinlink.Form1.miseCumulee = 0
    End Sub

    Private Shared Function Valider(f As spinlink.Form1, numero As String) As List(Of String)
        f.txtNumero.Text = numero
        Return Fermees(Sub() f.BtnValider.PerformClick())
    End Function

    <Fact>
    Sub Form1_remplit_le_tableau_raye_un_numero_sorti_et_affiche_la_mise()
        Dim f = My.Forms.Form1
        f.Show()
        Valider(f, "1")
        Valider(f, "2")
        ' The row of 1 steps by 9 and gives 1, 10, 19 and 28. The row of 2 gives 2, 11, 20 and 29,
        ' which are appended after it.
        Assert.Equal("1 10 19 28 2 11 20 29", f.lblTableau.Text)
        Assert.Equal("1", f.lblMise.Text)
        ' The cumulative stake is 1 × 4 numbers = 4 after the first entry, then 4 + 1 × 8 = 12. A
        ' win of 36 covers both, so the unit stays at 1.
        Assert.Equal("12", f.lblMiseCumulée.Text)

        Assert.Single(Valider(f, "douze"))
        Assert.Equal("12", f.lblMiseCumulée.Text)

        ' 10 est au tableau : il gagne, le cumul repart de zéro avant la mise suivante.
        Valider(f, "10")
        Assert.Equal("Numéros restants : 7", f.lblnotification.Text)
        Assert.Equal("1 19 28 2 11 20 29", f.lblTableau.Text)
        ' After the win the cumulative stake restarts at 0, then becomes 1 × 7 remaining numbers =
        ' 7.
        Assert.Equal("7", f.lblMiseCumulée.Text)
    End Sub

    <Fact>
    Sub LoadRow_s_arrete_au_tableau_plein_et_garde_la_ligne_precedente_hors_de_0_a_36()
        ' 37 lies outside 0 to 36 and no row has been loaded yet, so nothing is added.
        Roulette.LoadRow(37)
        Assert.Empty(Roulette._pickedNumbers)

        Roulette.LoadRow(1)
        Roulette._pickedNumbers.Remove(10)
        ' -3 reloads the previous row, that of 1. Only the missing 10 comes back, and it goes at
        ' the end.
        Roulette.LoadRow(-3)
        Assert.Equal({1, 19, 28, 10}, Roulette._pickedNumbers)

        Roulette.LoadRow(2)
        Roulette.LoadRow(3)
        Roulette.LoadRow(4)
        ' Rows 1, 2 and 3 give 4 + 4 + 4 = 12 numbers, which fills the table, so row 4 adds
        ' nothing.
        Assert.Equal(spinlink.Form1.nbTableauPlein, Roulette._pickedNumbers.Count)
        Assert.DoesNotContain(4, Roulette._pickedNumbers)
    End Sub

    <Fact>
    Sub RemoveNumber_d_un_numero_absent_rend_False_sans_toucher_au_message()
        My.Forms.Form1.lblnotification.Text = "avant"
        Roulette.LoadRow(1)
        Assert.False(Roulette.RemoveNumber(2))
        Assert.Equal("avant", My.Forms.Form1.lblnotification.Text)
        Assert.Equal(4, Roulette._pickedNumbers.Count)
    End Sub

    <Fact>
    Sub ComputeStake_double_la_mise_quand_un_gain_ne_couvre_pas_le_cumul()
        spinlink.Form1.miseCumulee = 40
        ' With 40 already staked, a unit of 1 on 4 numbers brings the total to 44, which a win of
        ' 36 does not cover. A unit of 2 brings it to 40 + 8 = 48, which a win of 72 does cover.
        Assert.Equal(2, Roulette.ComputeStake(1, 4, 40, 36))
        Assert.Equal(48, spinlink.Form1.miseCumulee)
        Assert.Equal("48", My.Forms.Form1.lblMiseCumulée.Text)
    End Sub

End Class
