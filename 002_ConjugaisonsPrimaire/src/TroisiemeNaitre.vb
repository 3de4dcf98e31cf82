''' <summary>
''' Form that shows the conjugation of a chosen verb, one button per tense, in a rich text box.
''' Verbes_SelectedIndexChanged and the Activated handler fill infinitif, radical and participe, and
''' set derniereL from the raw verb text; every tense handler then reads those controls. Simple
''' tenses append fixed endings to radical.Text and colour each ending red. Compound tenses pair an
''' auxiliary with participe.Text plus agreement suffixes, and print a message instead when
''' derniereL is "#". A verb must be loaded before any tense button is used, or the output is built
''' from empty controls.
''' </summary>
Public Class TroisiemeNaitre
    ''' <summary>
    ''' derniereL holds the last character of the raw verb text; "#" there marks a verb with no
    ''' participle, which blocks the four compound tenses.
    ''' </summary>
    Dim premiereL As String, derniereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer that Activated applied; it lets Activated
    ''' skip reloading when that value is unchanged.
    ''' </summary>
    Dim dernierAconjuguer As String

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim pronom(), terminaisons(), texte As String, i As Integer
        ' Each ending is padded with spaces to 7 characters, so every line ends with a field of
        ' the same width, as the colouring loop below expects.
        terminaisons = {"ais    ", "ais    ", "aît    ", "aissons", "aissez ", "aissent"}
        pronom = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
        Next i
        Conjugaison.Text = texte

        ' Conjugaison takes SelectionColor, so it is a RichTextBox, which keeps each vbCrLf as a
        ' single LF in Text. Each line therefore ends with the 7-character ending then LF. If
        ' InStr finds an LF at 1-based position 30, its 0-based index is 29, and Select(22, 7)
        ' covers indexes 22 to 28, the ending.
        i = 1
        Do While i <> 0
            ' Searching from i + 1 starts just past the previous LF; InStr returns 0 after the
            ' last line, which ends the loop.
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim pronom(), listeTerm(), texte As String, i As Integer
        listeTerm = {"aissais  ", "aissais  ", "aissait  ", "aissions ", "aissiez  ", "aissaient"}
        pronom = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & radical.Text & listeTerm(i) & vbCrLf
        Next i
        Conjugaison.Text = texte

        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' Imperfect endings are padded to 9 characters, so the selection starts 10 back from
            ' the 1-based LF position and is 9 long.
            Conjugaison.Select(i - 10, 9)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim pronom(), listeTerm(), texte As String, i As Integer
        listeTerm = {"aîtrai ", "aîtras ", "aîtra  ", "aîtrons", "aîtrez ", "aîtront"}
        pronom = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & radical.Text & listeTerm(i) & vbCrLf
        Next i
        Conjugaison.Text = texte

        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim listeTerm(), texte As String, i As Integer
        ' The imperative has no pronoun column; the three forms stand alone, each padded to 7
        ' characters like the present.
        listeTerm = {"ais    ", "aissons", "aissez "}
        texte = ""
        For i = 0 To 2
            texte = texte & radical.Text & listeTerm(i) & vbCrLf
        Next i
        Conjugaison.Text = texte

        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim pronom(), listeTerm(), texte As String, i As Integer
        listeTerm = {"aquis   ", "aquis   ", "aquit   ", "aquîmes ", "aquîtes ", "aquirent"}
        pronom = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & radical.Text & listeTerm(i) & vbCrLf
        Next i
        Conjugaison.Text = texte

        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' Past historic endings are 8 characters wide, hence the offset of 9 and length of 8.
            Conjugaison.Select(i - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim listeTerm(), prSujet(), str As String, i As Integer
        ' The eight rows split "il, on" from "elle" and "ils" from "elles", so the participle can
        ' agree in gender and number with each subject.
        listeTerm = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        prSujet = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}

        ' "#" was stripped from infinitif but kept in derniereL, so this check still sees it;
        ' participe is empty for such verbs.
        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If

        str = ""
        For i = 0 To 2
            ' Rows 0 to 2 (je, tu, il/on) use the bare participle.
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text & vbCrLf
        Next i
        ' With participle p, the rows read p, p, p, pe, ps, ps, ps, pes: "e" for elle, "s" for
        ' nous, vous and ils, "es" for elles.
        str = str & prSujet(3) & vbTab & listeTerm(3) & participe.Text + "e" & vbCrLf
        For i = 4 To 6
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text + "s" & vbCrLf
        Next i
        str = str & prSujet(7) & vbTab & listeTerm(7) & participe.Text + "es" & vbCrLf
        Conjugaison.Text = str
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim listeTerm(), prSujet(), str As String, i As Integer
        listeTerm = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        ' The first subject is "j' " because every auxiliary form here starts with a vowel.
        prSujet = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}

        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If

        str = ""
        For i = 0 To 2
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text & vbCrLf
        Next i
        str = str & prSujet(3) & vbTab & listeTerm(3) & participe.Text + "e" & vbCrLf
        For i = 4 To 6
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text + "s" & vbCrLf
        Next i
        str = str & prSujet(7) & vbTab & listeTerm(7) & participe.Text + "es" & vbCrLf
        Conjugaison.Text = str
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim listeTerm(), prSujet(), str As String, i As Integer
        listeTerm = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        prSujet = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}

        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If

        str = ""
        For i = 0 To 2
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text & vbCrLf
        Next i
        str = str & prSujet(3) & vbTab & listeTerm(3) & participe.Text + "e" & vbCrLf
        For i = 4 To 6
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text + "s" & vbCrLf
        Next i
        str = str & prSujet(7) & vbTab & listeTerm(7) & participe.Text + "es" & vbCrLf
        Conjugaison.Text = str
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim listeTerm(), prSujet(), str As String, i As Integer
        listeTerm = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        prSujet = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}

        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If

        str = ""
        For i = 0 To 2
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text & vbCrLf
        Next i
        str = str & prSujet(3) & vbTab & listeTerm(3) & participe.Text + "e" & vbCrLf
        For i = 4 To 6
            str = str & prSujet(i) & vbTab & listeTerm(i) & participe.Text + "s" & vbCrLf
        Next i
        str = str & prSujet(7) & vbTab & listeTerm(7) & participe.Text + "es" & vbCrLf
        Conjugaison.Text = str
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' The selected item may end with "#". Otherwise its last five characters are dropped to
        ' get the radical, so items must have at least 5 characters, or 6 with "#". An empty item
        ' makes the first Substring call throw.
        infinitif.Text = Verbes.SelectedItem.ToString
        derniereL = infinitif.Text.Substring(Len(infinitif.Text) - 1, 1)

        If derniereL = "#" Then
            ' The marker is removed before the radical is cut, so the five dropped characters come
            ' from the infinitive itself. A 9-character item ending in "#" becomes 8 characters,
            ' with a 3-character radical.
            infinitif.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 1)
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            participe.Text = ""
        Else
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            ' Without "#", an 8-character item gives a 3-character radical, and the participle is
            ' those 3 characters plus "é".
            participe.Text = radical.Text & "é"
        End If
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeNaitre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated runs each time the form regains focus. It reloads the verb from
        ' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since it was last applied, so a
        ' verb chosen in the list is kept.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The new value is recorded before it is parsed, so later activations with the same value
        ' leave any list selection untouched.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same parsing as Verbes_SelectedIndexChanged, with the same length rules and "#"
        ' handling; both handlers must change together, or the tense buttons would treat a verb
        ' differently depending on how it was loaded.
        derniereL = infinitif.Text.Substring(Len(infinitif.Text) - 1, 1)

        If derniereL = "#" Then
            infinitif.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 1)
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            participe.Text = ""
        Else
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            participe.Text = radical.Text & "é"
        End If
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
