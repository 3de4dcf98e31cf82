Module ModuleDeuxiemeGroupe
    ''' <summary>
    ''' Verb that DeuxiemeGroupeN shows on each activation.
    ''' </summary>
    Public AconjuguerG2 As String

    ''' <summary>
    ''' choix is a DeuxiemeGroupeAutres entry: every verb there follows finir.
    ''' </summary>
    Public Sub TrouverVerbeG2(ByVal choix As String)
        AconjuguerG2 = Trim(choix)
        DeuxiemeGroupeN.Show()
    End Sub
End Module
