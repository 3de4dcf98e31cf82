''' <summary>
''' A form that conjugates a verb ending in "ire" into the Conjugaison box, one tense per button.
''' Either a choice in Verbes or an activation with a new ModuleTroisiemeGroupe.Aconjuguer sets
''' three shared values: the infinitive, a radical (the infinitive minus its last three letters) and
''' a participle (the radical plus "i"). It also sets premiereL. Every tense handler reads these, so
''' one of those two paths must run first. Simple tenses add fixed-width endings to the radical and
''' color each ending red. Compound tenses put a form of avoir before the participle and add no
''' color.
''' </summary>
Public Class TroisiemeLuire
    ''' <summary>
    ''' First character of the infinitive. The simple-tense handlers compare it with a, e, i, o, u
    ''' and é to choose between "je" and "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last ModuleTroisiemeGroupe.Aconjuguer value applied by the Activated handler.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Subject labels for the six persons, padded with tabs to line up the columns; "il, elle, on "
    ''' is long enough to need none. Index 6 is the elided first person, used in place of index 0
    ''' before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab, "j' " & ControlChars.Tab & ControlChars.Tab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim terminaisons() As String
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        ' Each ending is padded with spaces to five characters so the coloring loop below can
        ' select a fixed width; "lire" gives radical "l", so the lines read "lis", "lis", "lit",
        ' "lisons", "lisez", "lisent".
        terminaisons = {"is   ", "is   ", "it   ", "isons", "isez ", "isent"}
        Do
            ' Only the first person changes with the first letter; "élire" starts with "é", so its
            ' first line reads "j'" then "élis".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phraseConjuguee = phraseConjuguee & pronom(6) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            Else
                phraseConjuguee = phraseConjuguee & pronom(i) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            End If
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
        'Marquer la conjugaison aux sujets donnés
        i = 1
        Do While i <> 0
            ' InStr is 1-based and searches from one past the previous line feed (position 2 on
            ' the first pass); it returns 0 once no line feed remains, which ends the loop.
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' i - 1 is the zero-based index of the line feed, so starting five characters earlier
            ' selects exactly the padded ending; this holds only while nothing in Text sits
            ' between the ending and the line feed.
            Conjugaison.Select(i - 1 - 5, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim terminaisons() As String
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        ' Padded to seven characters, the length of "isaient", to match the width selected below.
        terminaisons = {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phraseConjuguee = phraseConjuguee & pronom(6) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            Else
                phraseConjuguee = phraseConjuguee & pronom(i) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            End If
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
        'Marquer la conjugaison aux sujets donnés
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' Width 7 matches the imparfait endings; it must change with them.
            Conjugaison.Select(i - 1 - 7, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim terminaisons() As String
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        ' Future endings are five characters wide ("irons", "iront"), so the same width of 5 as
        ' the present is used.
        terminaisons = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phraseConjuguee = phraseConjuguee & pronom(6) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            Else
                phraseConjuguee = phraseConjuguee & pronom(i) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            End If
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
        'Marquer la conjugaison aux sujets donnés
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 1 - 5, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim terminaisons() As String
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        ' Imperative lines have no subject and only three persons, in the order tu, nous, vous.
        terminaisons = {"is   ", "isons", "isez "}
        Do
            phraseConjuguee = phraseConjuguee & radical.Text & terminaisons(i) & ControlChars.CrLf
            i += 1
        Loop Until i = 3
        Conjugaison.Text = phraseConjuguee
        'Marquer la conjugaison aux sujets donnés
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' The imperative endings are also five characters wide, so the same selection width
            ' applies.
            Conjugaison.Select(i - 1 - 5, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminaisons() As String
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        ' Padded to seven characters, the length of "isirent", to match the selection width below.
        terminaisons = {"isis   ", "isis   ", "isit   ", "isîmes ", "isîtes ", "isirent"}
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phraseConjuguee = phraseConjuguee & pronom(6) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            Else
                phraseConjuguee = phraseConjuguee & pronom(i) & ControlChars.Tab + radical.Text & terminaisons(i) & ControlChars.CrLf
            End If
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
        'Marquer la conjugaison aux sujets donnés
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 1 - 7, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Compound tenses: each line is subject, tab, a present form of avoir, then the
        ' participle; nothing is colored here.
        Dim aux() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The first person is always "j'" here because every auxiliary form in these handlers
        ' begins with a vowel.
        Dim pron() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        Do
            phraseConjuguee = phraseConjuguee & pron(i) & ControlChars.Tab & aux(i) & participe.Text & ControlChars.CrLf
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Imperfect of avoir, giving the plus-que-parfait.
        Dim aux() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pron() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        Do
            phraseConjuguee = phraseConjuguee & pron(i) & ControlChars.Tab & aux(i) & participe.Text & ControlChars.CrLf
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir, giving the passé antérieur.
        Dim aux() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pron() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        Do
            phraseConjuguee = phraseConjuguee & pron(i) & ControlChars.Tab & aux(i) & participe.Text & ControlChars.CrLf
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future of avoir, giving the futur antérieur.
        Dim aux() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pron() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim phraseConjuguee As String = ""
        Dim i As Integer = 0
        Do
            phraseConjuguee = phraseConjuguee & pron(i) & ControlChars.Tab & aux(i) & participe.Text & ControlChars.CrLf
            i += 1
        Loop Until i = 6
        Conjugaison.Text = phraseConjuguee
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The infinitive needs at least three characters, otherwise Substring throws; "lire" gives
        ' radical "l" and participle "li".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs on every activation. The fields are reloaded from ModuleTroisiemeGroupe.Aconjuguer
    ''' only when it has changed since it was last applied, so a verb chosen in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeLuire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged; both must change together so the two
        ' paths give the same radical and participle.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
