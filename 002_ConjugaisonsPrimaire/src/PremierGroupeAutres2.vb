''' <summary>
''' Sends the user's verb choice from any of fourteen list boxes to
''' ModulePremierGroupe.TrouverVerbeG1, which receives the text of the selected item. Every handler
''' follows the same pattern, and the form keeps no state of its own. This means the list box the
''' verb came from makes no difference to what happens next. Adding a new list needs only one more
''' handler of this same form.
''' </summary>
Public Class PremierGroupeAutres2

    ''' <summary>
    ''' The Handles clause, not the method name, ties this handler to its list box. Each handler
    ''' reads SelectedItem, which is only set while an item is selected. If the selection is
    ''' cleared, SelectedItem is Nothing, so it cannot be converted to text here.
    ''' </summary>
    Private Sub ListeVerbesA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesA.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesA.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesB.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesB.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesC.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesC.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' The method name lacks the "s" used in the other handler names. It still fires for
    ''' ListeVerbesD because the Handles clause makes the connection.
    ''' </summary>
    Private Sub ListeVerbeD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesD.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesD.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesE.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesE.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Lists covering several letters, such as FG, pass their item text through unchanged, exactly
    ''' like the lists for single letters.
    ''' </summary>
    Private Sub ListeVerbesFG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesFG.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesFG.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesHI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesHI.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesHI.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesJL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesJL.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesJL.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesMO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesMO.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesMO.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesP.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesP.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Changing the selection from code also raises this event, so TrouverVerbeG1 runs then as
    ''' well.
    ''' </summary>
    Private Sub ListeVerbesR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesR.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesR.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesS.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesS.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesTU_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesTU.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesTU.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Last of the fourteen handlers. It is identical in form to the others, so any change to the
    ''' calling pattern must be repeated in all of them.
    ''' </summary>
    Private Sub ListeVerbesV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesV.SelectedIndexChanged
        ModulePremierGroupe.TrouverVerbeG1(ListeVerbesV.SelectedItem.ToString)
    End Sub

End Class
