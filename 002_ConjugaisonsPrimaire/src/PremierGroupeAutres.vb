''' <summary>
''' Each button picks a first-group French verb pattern: its handler writes one example verb into
''' the shared AconjuguerG1, then opens the form for that pattern. Because the assignment comes
''' before Show, the verb is already set when that form appears.
''' </summary>
Public Class PremierGroupeAutres

    Private Sub verbeGer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verbeGer.Click
        ' Every handler below repeats this two-step order, with one example verb per form, e.g.
        ' "manger" for PremierGroupeGer.
        AconjuguerG1 = "manger"
        PremierGroupeGer.Show()
    End Sub

    Private Sub verbeCer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verbeCer.Click
        AconjuguerG1 = "avancer"
        PremierGroupeCer.Show()
    End Sub

    Private Sub verbeYer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verbeYer.Click
        AconjuguerG1 = "nettoyer"
        PremierGroupeYer.Show()
    End Sub

    Private Sub verbeEler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verbeEler.Click
        AconjuguerG1 = "appeler"
        PremierGroupeEler.Show()
    End Sub

    Private Sub verbeEter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verbeEter.Click
        AconjuguerG1 = "jeter"
        PremierGroupeEter.Show()
    End Sub

    ''' <summary>
    ''' geler and acheter (next handler) open their own exception forms, not the Eler and Eter
    ''' forms.
    ''' </summary>
    Private Sub ElerEx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElerEx.Click
        AconjuguerG1 = "geler"
        PremierGroupeElerExceptions.Show()
    End Sub

    Private Sub EtEx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EtEx.Click
        AconjuguerG1 = "acheter"
        PremierGroupeETerExceptions.Show()
    End Sub

    Private Sub verbesEer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verbesEer.Click
        AconjuguerG1 = "lever"
        PremierGroupeEer.Show()
    End Sub

    Private Sub verbesEEer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verbesEEer.Click
        AconjuguerG1 = "céder"
        PremierGroupeEEer.Show()
    End Sub

    ''' <summary>
    ''' Only this handler sets no verb, so AconjuguerG1 keeps whatever an earlier click stored.
    ''' </summary>
    Private Sub AutresVerbes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutresVerbes.Click
        PremierGroupeAutres2.Show()
    End Sub
End Class
