''' <summary>
''' Builds conjugation tables in a form. The infinitive minus its last four characters becomes the
''' stem, and each tense button adds fixed endings to it, one line per person, in the Conjugaison
''' box. Simple tenses then colour each line's ending red by finding every line feed and selecting a
''' fixed number of characters before it, which works because each tense pads its endings to one
''' width. Compound tenses instead join a pronoun, an auxiliary form and the participle. Stem,
''' participle and premiereL must first be set by a Verbes selection or by Activated from
''' Aconjuguer.
''' </summary>
Public Class TroisiemeAsseoir
    ''' <summary>
    ''' First character of the current infinitive, which the simple tenses test to choose between
    ''' "je" and the elided "j'" on the first-person line.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by Activated, compared on each activation so the fields are
    ''' rebuilt only when it changes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Entries 0 to 5 are the six persons in order, and entry 6 is the elided first person, used
    ''' only in place of entry 0. Trailing tabs pad short pronouns so the verb forms line up in one
    ''' column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim index As Integer
        Dim sortie As String
        ' Each ending is padded to five characters to match the selection length used by the
        ' highlight loop below.
        Dim terminaison() As String = {"ois  ", "ois  ", "oit  ", "oyons", "oyez ", "oient"}
        sortie = ""
        For index = 0 To 5
            ' Elision applies only to the first-person line and only when premiereL is one of the
            ' lowercase vowels listed or é. Any other first letter, including an uppercase vowel,
            ' keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And index = 0 Then
                sortie = sortie & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                sortie = sortie & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
        Next
        Conjugaison.Text = sortie
        ' index starts at 1 so the While test (nonzero is True) enters the loop, and the first
        ' search begins at character 2.
        index = 1
        While (index)
            ' InStr returns the 1-based position of the next line feed, or 0 when none is left,
            ' which ends the loop.
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = Nothing Then Exit While
            ' The start is 0-based. With a line feed at 1-based position 30 (0-based 29), the
            ' selection covers 0-based 24 to 28, the five characters just before it, so this
            ' length and the ending width must change together.
            Conjugaison.Select(index - 1 - 5, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim index As Integer
        Dim sortie As String
        ' Padded to seven characters to match the selection length of 7 in the loop below.
        Dim terminaison() As String = {"oyais  ", "oyais  ", "oyait  ", "oyions ", "oyiez  ", "oyaient"}
        sortie = ""
        For index = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And index = 0 Then
                sortie = sortie & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                sortie = sortie & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
        Next
        Conjugaison.Text = sortie
        index = 1
        While (index)
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = Nothing Then Exit While
            ' Same highlighting as the present tense, with the start and length both set to 7.
            Conjugaison.Select(index - 1 - 7, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim index As Integer
        Dim sortie As String
        ' Padded to six characters, matching the highlight length of 6.
        Dim terminaison() As String = {"oirai ", "oiras ", "oira  ", "oirons", "oirez ", "oiront"}
        sortie = ""
        For index = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And index = 0 Then
                sortie = sortie & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                sortie = sortie & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
        Next

        Conjugaison.Text = sortie
        index = 1
        While (index)
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = Nothing Then Exit While
            Conjugaison.Select(index - 1 - 6, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim index As Integer
        Dim sortie As String
        ' The imperative has only three persons and no pronoun column, so no premiereL test is
        ' needed. The endings are padded to five for the highlight.
        Dim terminaison() As String = {"ois  ", "oyons", "oyez "}
        sortie = ""
        For index = 0 To 2

            sortie = sortie & radical.Text & terminaison(index) & vbCrLf


        Next

        Conjugaison.Text = sortie
        index = 1
        While (index)
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = Nothing Then Exit While

            Conjugaison.Select(index - 1 - 5, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim index As Integer
        Dim sortie As String
        ' Padded to five characters, and each accented letter counts as one character.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        sortie = ""
        For index = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And index = 0 Then
                sortie = sortie & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                sortie = sortie & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
        Next
        Conjugaison.Text = sortie
        index = 1
        While (index)
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = Nothing Then Exit While

            Conjugaison.Select(index - 1 - 5, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim index As Integer
        Dim sortie As String
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local pronom hides the field and starts with "j'" for every verb, because each
        ' auxiliary form here begins with a vowel. These tenses skip the red highlighting.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        sortie = ""
        For index = 0 To 5
            ' Each line is the pronoun, the auxiliary form and then participe.Text, which is built
            ' together with the stem.
            sortie = sortie & pronom(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = sortie
    End Sub
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim index As Integer
        Dim sortie As String
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        sortie = ""
        For index = 0 To 5
            sortie = sortie & pronom(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = sortie
    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim index As Integer
        Dim sortie As String
        ' Same layout as the other compound tenses, using a different set of auxiliary forms.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        sortie = ""
        For index = 0 To 5
            sortie = sortie & pronom(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = sortie
    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim index As Integer
        Dim sortie As String
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        sortie = ""
        For index = 0 To 5
            sortie = sortie & pronom(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = sortie
    End Sub
    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last four characters of the infinitive. An item shorter than four characters
        ' makes Substring throw ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The participle is the stem with "is" added.
        participe.Text = radical.Text & "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub AutreC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutreC.Click
        ' Passes the current infinitive through Aconjuguer before showing TroisiemeAsseoir2, and
        ' this form's Activated reads the same variable.
        Aconjuguer = infinitif.Text
        TroisiemeAsseoir2.Show()
    End Sub

    ''' <summary>
    ''' This runs every time the window is activated. Stem, participle and premiereL are rebuilt
    ''' from Aconjuguer only when it has changed since it was last applied, so a verb chosen in
    ''' Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeAsseoir_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before loading, so later activations with an unchanged value return at the
        ' check above.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
