''' <summary>
''' Conjugates a verb by cutting the last three letters off its infinitive and adding tense endings
''' to what is left. The infinitive comes from the Verbes list or, when the form is activated, from
''' Aconjuguer. Either loader fills infinitif, radical and participe and stores the first letter in
''' premiereL, so a verb must be loaded before any tense button is used. Simple-tense buttons write
''' one line per person into Conjugaison and then color each ending red. Compound-tense buttons join
''' an avoir form to participe.Text and apply no coloring.
''' </summary>
Public Class TroisiemeVoir
    ''' <summary>
    ''' First character of the loaded infinitive. The simple-tense handlers compare it with
    ''' lowercase a, e, i, o, u and é to decide whether the first line uses the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer last copied into the labels; the Activated handler compares against it
    ''' before reloading.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 run from je to ils, elles and line up with the six ending arrays. Index 6 is
    ''' the elided j', which replaces index 0 when needed. The tab counts differ per pronoun so that
    ''' the verb column lines up.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim texte As String
        Dim terminaison(5) As String

        ' Each ending is padded with spaces to five characters, so the fixed-width selection below
        ' has the same length on every line.
        terminaison(0) = "ois  "
        terminaison(1) = "ois  "
        terminaison(2) = "oit  "
        terminaison(3) = "oyons"
        terminaison(4) = "oyez "
        terminaison(5) = "oient"

        texte = ""
        i = 0

        Do
            ' Only the first-person line is elided. For entrevoir, premiereL is "e", so the first
            ' line becomes j' followed by entrev plus ois.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte += pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte


        ' Starting at 1 makes the first InStr search from position 2. Each later pass resumes just
        ' after the previous LF, and the loop ends when no further LF is found.
        i = 1
        While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)
            ' Without this exit, a zero result would give Select a negative start.
            If i = 0 Then Exit While
            ' InStr is one-based and Select is zero-based, so a start of i - 6 with length 5
            ' covers the five characters just before the LF.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        End While

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim texte As String
        Dim terminaison(5) As String

        ' Padded to seven characters to match the Select(i - 8, 7) below.
        terminaison(0) = "oyais  "
        terminaison(1) = "oyais  "
        terminaison(2) = "oyait  "
        terminaison(3) = "oyions "
        terminaison(4) = "oyiez  "
        terminaison(5) = "oyaient"

        texte = ""
        i = 0

        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte += pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim texte As String
        Dim terminaison(5), terminaison2(5) As String
        ' The radical plus "errai" gives verrai for voir, whose radical is "v". Only prévoir
        ' switches to terminaison2, which gives prévoirai.
        terminaison(0) = "errai "
        terminaison(1) = "erras "
        terminaison(2) = "erra  "
        terminaison(3) = "errons"
        terminaison(4) = "errez "
        terminaison(5) = "erront"

        terminaison2(0) = "oirai "
        terminaison2(1) = "oiras "
        terminaison2(2) = "oira  "
        terminaison2(3) = "oirons"
        terminaison2(4) = "oirez "
        terminaison2(5) = "oiront"

        texte = ""
        i = 0

        Do
            ' This test runs before the vowel test. Since prévoir starts with p, skipping elision
            ' in this branch loses nothing.
            If infinitif.Text = "prévoir" Then
                texte += pronom(i) & vbTab & radical.Text & terminaison2(i) & vbCrLf

            ElseIf (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte += pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' The endings here are six characters long, so the selection starts seven positions
            ' back from the one-based LF position.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim texte As String
        Dim terminaison(2) As String
        terminaison(0) = "ois  "
        terminaison(1) = "oyons"
        terminaison(2) = "oyez "

        texte = ""
        i = 0

        Do

            ' Imperative lines have no pronoun, but each ending is still five characters before
            ' the line break, so the same offsets as the present apply.
            texte += radical.Text & terminaison(i) & vbCrLf

            i += 1
        Loop While i <= 2

        Conjugaison.Text = texte
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim texte As String
        Dim terminaison(5) As String
        ' Padded to five characters like the present endings, so the same i - 6, 5 selection
        ' colors them.
        terminaison(0) = "is   "
        terminaison(1) = "is   "
        terminaison(2) = "it   "
        terminaison(3) = "îmes "
        terminaison(4) = "îtes "
        terminaison(5) = "irent"


        texte = ""
        i = 0

        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte += pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim avoir(5) As String
        Dim i As Integer
        Dim texte As String
        ' This local array hides the field. Index 0 is j' here because every avoir form starts
        ' with a vowel, so no elision test is needed.
        Dim pronom(5) As String

        avoir(0) = "ai "
        avoir(1) = "as "
        avoir(2) = "a "
        avoir(3) = "avons "
        avoir(4) = "avez "
        avoir(5) = "ont "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        i = 0

        Do
            ' With voir the participle is vu, so the first line reads j' ai vu.
            texte += pronom(i) & vbTab & avoir(i) & participe.Text & vbCrLf

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim avoirImparfait(5) As String
        Dim i As Integer
        Dim texte As String
        Dim pronom(5) As String

        ' Same line layout as the passé composé, with the imperfect of avoir as the auxiliary.
        avoirImparfait(0) = "avais "
        avoirImparfait(1) = "avais "
        avoirImparfait(2) = "avait "
        avoirImparfait(3) = "avions "
        avoirImparfait(4) = "aviez "
        avoirImparfait(5) = "avaient "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        i = 0

        Do
            texte += pronom(i) & vbTab & avoirImparfait(i) & participe.Text & vbCrLf

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim avoirSimple(5) As String
        Dim i As Integer
        Dim texte As String
        Dim pronom(5) As String

        ' Passé simple forms of avoir; each line is pronoun, auxiliary, then participe.Text.
        avoirSimple(0) = "eus "
        avoirSimple(1) = "eus "
        avoirSimple(2) = "eut "
        avoirSimple(3) = "eûmes "
        avoirSimple(4) = "eûtes "
        avoirSimple(5) = "eurent "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        i = 0

        Do
            texte += pronom(i) & vbTab & avoirSimple(i) & participe.Text & vbCrLf

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim avoirFutur(5) As String
        Dim i As Integer
        Dim texte As String
        Dim pronom(5) As String

        ' Future forms of avoir, joined with the participle in the same way as the other compound
        ' tenses.
        avoirFutur(0) = "aurai "
        avoirFutur(1) = "auras "
        avoirFutur(2) = "aura "
        avoirFutur(3) = "aurons "
        avoirFutur(4) = "aurez "
        avoirFutur(5) = "auront "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        i = 0

        Do
            texte += pronom(i) & vbTab & avoirFutur(i) & participe.Text & vbCrLf

            i += 1
        Loop While i <= 5

        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' SelectedItem is Nothing when the selection is cleared, and calling ToString on it then
        ' throws.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last three characters, so voir gives "v" and prévoir gives "prév". An
        ' infinitive shorter than three characters makes the Substring length negative, and
        ' Substring then throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is always the radical plus u, for example vu.
        participe.Text = radical.Text & "u"
        ' Substring(0, 1) throws on an empty infinitive.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus. It resets the labels from Aconjuguer only
    ''' when it has changed since it was last applied, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeVoir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Stored before the labels are filled, so later activations with the same value return
        ' early at the check above.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as the Verbes handler, so both ways of loading a verb leave radical,
        ' participe and premiereL in the same form.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
