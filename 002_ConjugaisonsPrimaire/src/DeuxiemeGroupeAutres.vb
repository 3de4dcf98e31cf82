''' <summary>
''' Each verb list box sends its newly selected item's text to TrouverVerbeG2, so every list ends up
''' on the same lookup and differs only in which control raised the event. The handlers keep no
''' state of their own and need no call order; whichever list changes last decides the verb passed
''' on.
''' </summary>
Public Class DeuxiemeGroupeAutres

    ''' <summary>
    ''' Runs on every change of the selected index, including when the selection is cleared;
    ''' ToString is called on SelectedItem directly, so this handler and each one below relies on an
    ''' item being selected at that moment.
    ''' </summary>
    Private Sub ListeVerbesA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesA.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesA.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesB.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesB.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesC.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesC.SelectedItem.ToString)

    End Sub

    ''' <summary>
    ''' The event binding comes from the Handles clause, not from the method name, so this handler
    ''' still serves ListeVerbesD even though its own name lacks the letter s.
    ''' </summary>
    Private Sub ListeVerbeD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesD.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesD.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesE.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesE.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesF.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesF.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesG.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesG.SelectedItem.ToString)

    End Sub

    ''' <summary>
    ''' Changing one list's selection does not clear the others, so several lists can show a
    ''' selection while only the latest change reaches TrouverVerbeG2.
    ''' </summary>
    Private Sub ListeVerbesM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesM.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesM.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesN.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesN.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesO.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesO.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesP.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesP.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesR.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesR.SelectedItem.ToString)

    End Sub

    Private Sub ListeVerbesS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesS.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesS.SelectedItem.ToString)

    End Sub

    ''' <summary>
    ''' A new list wired the same way needs its own handler with a matching Handles clause.
    ''' </summary>
    Private Sub ListeVerbesV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesV.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesV.SelectedItem.ToString)

    End Sub
End Class
