Module ModulePremierGroupe
    ''' <summary>
    ''' Verb that the first-group windows show on each activation; a trailing "*" marks a verb
    ''' conjugated with être.
    ''' </summary>
    Public AconjuguerG1 As String

    ''' <summary>
    ''' choix is a PremierGroupeAutres2 entry as displayed, "verbe --> modèle": the verb goes to
    ''' AconjuguerG1 and the model's window opens.
    ''' </summary>
    Public Sub TrouverVerbeG1(ByVal choix As String)
        Dim parties() As String = Split(choix, "-->")
        ' The F - G list ends with a blank entry, which opens nothing.
        If UBound(parties) < 1 Then Exit Sub
        AconjuguerG1 = Trim(parties(0))
        Select Case Trim(parties(1))
            Case "chanter" : PremierGroupeN.Show()
            Case "manger" : PremierGroupeGer.Show()
        End Select
    End Sub
End Module
