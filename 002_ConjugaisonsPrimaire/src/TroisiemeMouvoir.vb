''' <summary>
''' Conjugates verbs ending in "ouvoir" in a form. Choosing a verb in Verbes, or the window gaining
''' focus with a new Aconjuguer, sets the stem (radical), the past participle and premiereL. Each
''' simple-tense button then builds one line per person from a pronoun, the stem and a fixed ending,
''' and colours the ending red. The compound-tense buttons instead join an auxiliary form to the
''' participle. Tense buttons read radical, participe and premiereL, so they show bare endings until
''' a verb has been set.
''' </summary>
Public Class TroisiemeMouvoir
    ''' <summary>
    ''' First letter of the infinitive. When it is a vowel or "é", the first-person line uses the
    ''' elided "j'". While it is still Nothing, every comparison with a letter is False, so "je" is
    ''' used.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer last copied into the form by the Activated handler; it is compared on
    ''' the next activation to skip reloading.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad the short pronouns so that the conjugated forms line up in one column. Index 6 is
    ''' the elided pronoun and replaces index 0 only.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        ' Every ending is padded to six characters, and the colouring loop below depends on that
        ' fixed width. For example, with radical "m" the first line reads "meus   ".
        Dim suffix() As String = {"eus   ", "eus   ", "eut   ", "ouvons", "ouvez ", "euvent"}
        Dim Str As String = ""
        Dim j As Integer = 0
        Do
            ' The elision test applies only when j = 0; the other persons always take pronom(j).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Str = Str & pronom(6) & vbTab & radical.Text & suffix(j) & vbCrLf
            Else
                Str = Str & pronom(j) & vbTab & radical.Text & suffix(j) & vbCrLf
            End If
            j = j + 1
        Loop While j <= 5
        Conjugaison.Text = Str

        ' InStr is 1-based and returns 0 once no line feed is left. Each search starts just past
        ' the previous match, so the loop visits every line exactly once.
        Dim start As Integer = 1
        Do
            start = InStr(start + 1, Conjugaison.Text, vbLf)
            If start = 0 Then Exit Do
            ' Select takes a 0-based index, so start - 7 with length 6 covers the six characters
            ' just before the line feed, which is the padded ending.
            Conjugaison.Select(start - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop


    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to eight characters, which matches Select(start - 9, 8) below.
        Dim suffix() As String = {"ouvais  ", "ouvais  ", "ouvait  ", "ouvions ", "ouviez  ", "ouvaient"}
        Dim Str As String = ""
        Dim j As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Str = Str & pronom(6) & vbTab & radical.Text & suffix(j) & vbCrLf
            Else
                Str = Str & pronom(j) & vbTab & radical.Text & suffix(j) & vbCrLf
            End If
            j = j + 1
        Loop While j <= 5
        Conjugaison.Text = Str

        Dim start As Integer = 1
        Do
            start = InStr(start + 1, Conjugaison.Text, vbLf)
            If start = 0 Then Exit Do
            Conjugaison.Select(start - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Endings are padded to seven characters, which matches Select(start - 8, 7) below.
        Dim suffix() As String = {"ouvrai ", "ouvras ", "ouvra  ", "ouvrons", "ouvrez ", "ouvront"}
        Dim Str As String = ""
        Dim j As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Str = Str & pronom(6) & vbTab & radical.Text & suffix(j) & vbCrLf
            Else
                Str = Str & pronom(j) & vbTab & radical.Text & suffix(j) & vbCrLf
            End If
            j = j + 1
        Loop While j <= 5
        Conjugaison.Text = Str

        Dim start As Integer = 1
        Do
            start = InStr(start + 1, Conjugaison.Text, vbLf)
            If start = 0 Then Exit Do
            Conjugaison.Select(start - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has three forms and no pronouns. Each line is only the stem plus a
        ' six-character ending, which is why the colouring uses the same offsets as the present.
        Dim suffix() As String = {"eus   ", "ouvons", "ouvez "}
        Dim Str As String = ""
        Dim j As Integer = 0
        Do
            Str = Str & radical.Text & suffix(j) & vbCrLf
            j = j + 1
        Loop While j <= 2
        Conjugaison.Text = Str

        Dim start As Integer = 1
        Do
            start = InStr(start + 1, Conjugaison.Text, vbLf)
            If start = 0 Then Exit Do
            Conjugaison.Select(start - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Endings are padded to five characters, which matches Select(start - 6, 5) below.
        Dim suffix() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim Str As String = ""
        Dim j As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Str = Str & pronom(6) & vbTab & radical.Text & suffix(j) & vbCrLf
            Else
                Str = Str & pronom(j) & vbTab & radical.Text & suffix(j) & vbCrLf
            End If
            j = j + 1
        Loop While j <= 5
        Conjugaison.Text = Str

        Dim start As Integer = 1
        Do
            start = InStr(start + 1, Conjugaison.Text, vbLf)
            If start = 0 Then Exit Do
            Conjugaison.Select(start - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Compound tenses put an auxiliary before the participle and apply no colouring. The first
        ' person is always "j'" because every auxiliary form here starts with a vowel.
        Dim suffix() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pron() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Str As String = ""
        Dim i As Integer = 0
        Do
            Str = Str & pron(i) & vbTab & suffix(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Str
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim suffix() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pron() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Str As String = ""
        Dim i As Integer = 0
        Do
            Str = Str & pron(i) & vbTab & suffix(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Str
    End Sub


    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim suffix() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pron() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Str As String = ""
        Dim i As Integer = 0
        Do
            Str = Str & pron(i) & vbTab & suffix(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Str
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim suffix() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pron() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Str As String = ""
        Dim i As Integer = 0
        Do
            Str = Str & pron(i) & vbTab & suffix(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Str
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last six characters ("ouvoir"): "mouvoir" gives "m" and "promouvoir" gives
        ' "prom". An item shorter than six characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        ' The two verbs listed get the participle with plain "u" ("promu"); every other verb gets
        ' "û" (for example "m" becomes "mû").
        If infinitif.Text = "émouvoir" Or infinitif.Text = "promouvoir" Then
            participe.Text = radical.Text & "u"
        Else
            participe.Text = radical.Text & "û"
        End If
        ' Must be set after infinitif so that the tense buttons test the new verb.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated runs each time the window regains focus. It reloads Aconjuguer only when it has
    ''' changed since it was last applied, so a verb picked in the list is kept.
    ''' </summary>
    Private Sub TroisiemeMouvoir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated


        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Repeats the derivation in Verbes_SelectedIndexChanged; the two must be changed together
        ' or the stem and participle will differ depending on how the verb arrived.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        If infinitif.Text = "émouvoir" Or infinitif.Text = "promouvoir" Then
            participe.Text = radical.Text & "u"
        Else
            participe.Text = radical.Text & "û"
        End If
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
