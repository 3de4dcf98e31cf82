''' <summary>
''' Displays the conjugation table of a French verb of the vaincre type in the Conjugaison box. The
''' verb comes either from the Verbes list or from ModuleTroisiemeGroupe.Aconjuguer when the form is
''' activated. Both paths fill infinitif, radical, participe and premiereL, and each tense button
''' reads them, so a verb must be chosen before a tense is clicked. Simple tenses join a pronoun,
''' the radical and a padded ending, then colour each ending red. Compound tenses join a pronoun, an
''' auxiliary form and the participle, with no colouring.
''' </summary>
Public Class TroisiemeVaincre

    ''' <summary>
    ''' First character of the current infinitive. The simple-tense handlers read it to choose
    ''' between "je" and the elided "j'". While it is Nothing, no vowel test matches, so "je" is
    ''' used.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Holds the Aconjuguer value last applied by the Activated handler, so reactivating the form
    ''' does not overwrite a verb picked later in Verbes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order, and index 6 is the elided first person. The
    ''' tabs pad short pronouns so the verb forms line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to five characters, because the colouring loop below selects a
        ' fixed five-character width.
        Dim terminaisonPresent() As String = {"cs   ", "cs   ", "c    ", "quons", "quez ", "quent"}
        Dim texte As String = ""
        Dim i As Integer

        For i = 0 To 5
            ' Only the first person is replaced, and only when the infinitive starts with one of
            ' these six vowels.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisonPresent(i) & vbCrLf
            Else : texte = texte & pronom(i) & vbTab & radical.Text & terminaisonPresent(i) & vbCrLf
            End If
        Next i


        Conjugaison.Text = texte

        ' Starting at 1 makes the first InStr call search from position 2. The loop stops when
        ' InStr returns 0, meaning no further line feed.
        Dim j As Integer = 1
        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            ' InStr returns a 1-based position j, while Select takes a 0-based start, so Select(j
            ' - 6, 5) covers the five characters just before each line feed, where the padded
            ' ending sits.
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' These endings are padded to seven characters, matching the Select(j - 8, 7) width used
        ' below.
        Dim terminaisonImparfait() As String = {"quais  ", "quais  ", "quait  ", "quions ", "quiez  ", "quaient"}
        Dim texte As String = ""
        Dim i As Integer

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisonImparfait(i) & vbCrLf
            Else : texte = texte & pronom(i) & vbTab & radical.Text & terminaisonImparfait(i) & vbCrLf
            End If
        Next i


        Conjugaison.Text = texte

        Dim j As Integer = 1
        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' The ending is added to the radical, so for "vaincre" the radical "vain" plus "crai"
        ' gives "vaincrai".
        Dim terminaisonFutur() As String = {"crai ", "cras ", "cra  ", "crons", "crez ", "cront"}
        Dim texte As String = ""
        Dim i As Integer

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisonFutur(i) & vbCrLf
            Else : texte = texte & pronom(i) & vbTab & radical.Text & terminaisonFutur(i) & vbCrLf
            End If
        Next i


        Conjugaison.Text = texte

        Dim j As Integer = 1
        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The three imperative persons take no pronoun, so each line is just the radical plus an
        ' ending.
        Dim terminaisonImperatif() As String = {"cs   ", "quons", "quez "}
        Dim texte As String = ""
        Dim i As Integer

        For i = 0 To 2
            texte = texte & radical.Text & terminaisonImperatif(i) & vbCrLf
        Next i

        Conjugaison.Text = texte

        Dim j As Integer = 1
        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminaisonPasseSimple() As String = {"quis   ", "quis   ", "quit   ", "quîmes ", "quîtes ", "quirent"}
        Dim texte As String = ""
        Dim i As Integer

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisonPasseSimple(i) & vbCrLf
            Else : texte = texte & pronom(i) & vbTab & radical.Text & terminaisonPasseSimple(i) & vbCrLf
            End If
        Next i

        Conjugaison.Text = texte

        Dim j As Integer = 1
        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim terminaisonPasseCompose() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the class field, and it always starts with "j'", because every
        ' auxiliary form here begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conju As String = ""
        Dim i As Integer

        For i = 0 To 5
            ' Each line is the pronoun, then the conjugated auxiliary, then the unchanging
            ' participle. The result is not coloured.
            conju = conju & pronom(i) & vbTab & terminaisonPasseCompose(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = conju
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim terminaisonPlusParfait() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conju As String = ""
        Dim i As Integer

        For i = 0 To 5
            conju = conju & pronom(i) & vbTab & terminaisonPlusParfait(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = conju
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim terminaisonPasseAnterieur() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conju As String = ""
        Dim i As Integer

        For i = 0 To 5
            conju = conju & pronom(i) & vbTab & terminaisonPasseAnterieur(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = conju
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim terminaisonFuturAnterieur() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conju As String = ""
        Dim i As Integer

        For i = 0 To 5
            conju = conju & pronom(i) & vbTab & terminaisonFuturAnterieur(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = conju
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last three characters. For example, "vaincre" (7 characters) gives "vain". An
        ' infinitive shorter than three characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' Builds the past participle from the radical, so "vain" becomes "vaincu". The compound
        ' tenses read this value from participe.
        participe.Text = radical.Text & "cu"
        ' Substring(0, 1) throws if the infinitive is empty.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeVaincre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs each time the form is activated. It replaces a verb chosen in Verbes with
        ' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since it was last applied.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before it is applied, so later activations exit early until
        ' Aconjuguer changes again. The steps that follow mirror the Verbes handler.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "cu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
