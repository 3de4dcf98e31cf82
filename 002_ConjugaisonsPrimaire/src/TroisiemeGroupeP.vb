''' <summary>
''' Sends a verb picked in any of fourteen list controls to one shared routine, TrouverVerbe. Each
''' list has its own SelectedIndexChanged handler, attached through a Handles clause, and each
''' passes the text of the list's selected item. The class keeps no state of its own, so what
''' happens after a pick depends only on TrouverVerbe and the string it receives. Every handler does
''' the same work and differs only in which list it reads from.
''' </summary>
Public Class TroisiemeGroupeP

    ''' <summary>
    ''' The Handles clause wires this method to the list's event when the form is built, so no
    ''' AddHandler call is needed. ToString turns the selected object into the plain verb text that
    ''' TrouverVerbe is given.
    ''' </summary>
    Private Sub ListeVerbesA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesA.SelectedIndexChanged
        TrouverVerbe(ListeVerbesA.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesB.SelectedIndexChanged
        TrouverVerbe(ListeVerbesB.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesC.SelectedIndexChanged
        TrouverVerbe(ListeVerbesC.SelectedItem.ToString())
    End Sub
    ''' <summary>
    ''' The method name says ListeVerbe but the Handles clause names ListeVerbesD. Only the clause
    ''' decides which control's event runs this method, so renaming the method alone changes
    ''' nothing.
    ''' </summary>
    Private Sub ListeVerbeD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesD.SelectedIndexChanged
        TrouverVerbe(ListeVerbesD.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesE.SelectedIndexChanged
        TrouverVerbe(ListeVerbesE.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesFGHIJ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesFGHIJ.SelectedIndexChanged
        TrouverVerbe(ListeVerbesFGHIJ.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesLM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesLM.SelectedIndexChanged
        TrouverVerbe(ListeVerbesLM.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesP.SelectedIndexChanged
        TrouverVerbe(ListeVerbesP.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesR.SelectedIndexChanged
        TrouverVerbe(ListeVerbesR.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesS.SelectedIndexChanged
        TrouverVerbe(ListeVerbesS.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesT.SelectedIndexChanged
        TrouverVerbe(ListeVerbesT.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesIJ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesIJ.SelectedIndexChanged
        TrouverVerbe(ListeVerbesIJ.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesNO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesNO.SelectedIndexChanged
        TrouverVerbe(ListeVerbesNO.SelectedItem.ToString())
    End Sub
    Private Sub ListeVerbesV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesV.SelectedIndexChanged
        ' A new list needs its own handler like this one, with a Handles clause naming that
        ' control, or its picks never reach TrouverVerbe.
        TrouverVerbe(ListeVerbesV.SelectedItem.ToString())
    End Sub
End Class
