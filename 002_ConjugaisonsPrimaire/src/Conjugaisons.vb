''' <summary>
''' A menu form whose buttons each open another form. For the first-group and second-group buttons,
''' it first stores a fixed verb in a shared module field and then shows the form. The other buttons
''' only show their form, and every handler here uses non-blocking Show except the about box.
''' </summary>
Public Class Conjugaisons
    Private Sub BoutonChanterPremierCG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoutonChanter.Click

        ' The verb is assigned before Show, so the field already holds "chanter" when the
        ' first-group form opens.
        ModulePremierGroupe.AconjuguerG1 = "chanter"
        PremierGroupeN.Show()

    End Sub
    Private Sub DeuxiemeCG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeuxiemeCG.Click

        ' Same order as the first-group handler: "finir" is stored before the second-group form is
        ' shown.
        ModuleDeuxiemeGroupe.AconjuguerG2 = "finir"
        DeuxiemeGroupeN.Show()
    End Sub

    Private Sub TroisiemeCG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TroisiemeCG.Click

        TroisiemeGroupeP.Show()

    End Sub

    Private Sub Etre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Etre.Click

        AuxiliaireEtre.Show()

    End Sub

    Private Sub Avoir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Avoir.Click

        AuxiliaireAvoir.Show()
    End Sub

    Private Sub TroisiemeCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TroisiemeGroupeP.Show()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ShowDialog is modal, so this menu stays blocked until the about box is closed.
        AboutBox1.ShowDialog()
    End Sub

    Private Sub InfoP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoP.Click
        InfoPremier.Show()
    End Sub

    Private Sub InfoD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoD.Click
        InfoDeuxieme.Show()

    End Sub


    Private Sub InfoT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoT.Click
        InfoTroisieme.Show()

    End Sub

    Private Sub AutresVarbes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutresVarbes.Click
        PremierGroupeAutres.Show()
    End Sub

    Private Sub autresVerbes2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autresVerbes2.Click
        DeuxiemeGroupeAutres.Show()
    End Sub
End Class
