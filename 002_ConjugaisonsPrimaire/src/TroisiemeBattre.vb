''' <summary>
''' A form that conjugates verbs by a fixed pattern: the radical is the infinitive minus its last
''' four characters, and each simple tense adds a "tt" ending to it. Verbes_SelectedIndexChanged and
''' the Activated handler load a verb into infinitif, radical and participe and set premiereL, so a
''' verb must be loaded before any tense button gives useful output. Each simple-tense handler
''' writes six lines (three for the imperative) into Conjugaison and then colours each ending red.
''' The compound-tense handlers pair a fixed auxiliary list with participe and apply no colour.
''' </summary>
Public Class TroisiemeBattre
    ''' <summary>
    ''' First character of the loaded infinitive, checked by the simple tenses to choose between
    ''' "je" and the elided "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer that was loaded, compared on each activation
    ''' to detect a change.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Index 6 holds the elided "j'" used only for the first person singular. The trailing tabs pad
    ''' short pronouns so the forms line up in a column.
    ''' </summary>
    Dim pronom() As String = New String() {"je " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab, "j' " & ControlChars.Tab & ControlChars.Tab}
    Private Sub present_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded with spaces to five characters, so the colouring loop below can
        ' select a fixed span before each line break.
        Dim terminaison() As String = New String() {"ts   ", "ts   ", "t    ", "ttons", "ttez ", "ttent"}
        Dim texte As String = ""
        Dim I As Integer

        For I = 0 To 5
            ' Only these six lowercase vowels, and only row 0, trigger elision; "abattre" gives
            ' "j'" and "ba" plus "ts   ", while any other first letter keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            Else
                texte = texte & pronom(I) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = texte
        Dim K As Integer = 1

        ' InStr is 1-based, so a line feed found at K sits at 0-based index K-1. The ending then
        ' occupies the five characters just before it. Each line, including the last, ends in a
        ' newline, so all six endings are coloured.
        While K <> 0
            ' Searching from K+1 skips the line feed already handled. The first search starts at
            ' 2, which is safe because no line begins with a line feed.
            K = InStr(K + 1, Conjugaison.Text, ControlChars.Lf)
            If K = 0 Then
                Exit While
            End If
            ' The span is five characters, matching the padded ending width in terminaison above;
            ' changing an ending's width requires changing both numbers.
            Conjugaison.Select(K - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        End While


    End Sub

    Private Sub imparfait_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' All imparfait endings are padded to seven characters, matching Select(K - 8, 7) in the
        ' colouring loop.
        Dim terminaison() As String = New String() {"ttais  ", "ttais  ", "ttait  ", "ttions ", "ttiez  ", "ttaient"}
        Dim texte As String = ""
        Dim I As Integer

        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            Else
                texte = texte & pronom(I) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = texte
        Dim K As Integer = 1

        While K <> 0
            K = InStr(K + 1, Conjugaison.Text, ControlChars.Lf)
            If K = 0 Then
                Exit While
            End If
            Conjugaison.Select(K - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        End While

    End Sub


    Private Sub futur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Futur endings are padded to six characters, matching Select(K - 7, 6) below.
        Dim terminaison() As String = New String() {"ttrai ", "ttras ", "ttra  ", "ttrons", "ttrez ", "ttront"}
        Dim texte As String = ""
        Dim I As Integer

        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            Else
                texte = texte & pronom(I) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = texte
        Dim K As Integer = 1

        While K <> 0
            K = InStr(K + 1, Conjugaison.Text, ControlChars.Lf)
            If K = 0 Then
                Exit While
            End If
            Conjugaison.Select(K - 7, 6)
            Conjugaison.SelectionColor = Color.Red

        End While

    End Sub


    Private Sub imperatif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has three forms and no pronouns, so each line is only the radical plus
        ' its five-character ending.
        Dim terminaison() As String = New String() {"ts   ", "ttons", "ttez "}
        Dim texte As String = ""
        Dim I As Integer

        For I = 0 To 2
            texte = texte & radical.Text & terminaison(I) & ControlChars.NewLine
        Next
        Conjugaison.Text = texte
        Dim K As Integer = 1

        While K <> 0
            K = InStr(K + 1, Conjugaison.Text, ControlChars.Lf)
            If K = 0 Then
                Exit While
            End If
            Conjugaison.Select(K - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        End While


    End Sub

    Private Sub PasseSimple_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Passé simple endings are padded to seven characters, matching Select(K - 8, 7) below.
        Dim terminaison() As String = New String() {"ttis   ", "ttis   ", "ttit   ", "ttîmes ", "ttîtes ", "ttirent"}
        Dim texte As String
        Dim I As Integer
        texte = ""

        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            Else
                texte = texte & pronom(I) & ControlChars.Tab & radical.Text & terminaison(I) & ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = texte
        Dim K As Integer = 1

        While K <> 0
            K = InStr(K + 1, Conjugaison.Text, ControlChars.Lf)
            If K = 0 Then
                Exit While
            End If
            Conjugaison.Select(K - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        End While
    End Sub


    Private Sub PasseCompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Every auxiliary form here begins with a vowel, so the pronoun list starts with "j'" and
        ' needs no premiereL check. No colouring is applied to compound tenses.
        Dim auxiliaire() As String = New String() {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The same pronoun list is rebuilt in each compound-tense handler and differs from pronom
        ' only in its first entry.
        Dim pronomc() As String = New String() {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim texte As String = ""
        Dim I As Integer
        For I = 0 To 5
            texte = texte & pronomc(I) & ControlChars.Tab & auxiliaire(I) & participe.Text & ControlChars.NewLine
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim auxiliaire() As String = New String() {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomc() As String = New String() {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}

        Dim texte As String = ""
        Dim I As Integer
        For I = 0 To 5
            texte = texte & pronomc(I) & ControlChars.Tab & auxiliaire(I) & participe.Text & ControlChars.NewLine
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim auxiliaire() As String = New String() {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomc() As String = New String() {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}

        Dim texte As String = ""
        Dim I As Integer
        For I = 0 To 5
            texte = texte & pronomc(I) & ControlChars.Tab & auxiliaire(I) & participe.Text & ControlChars.NewLine
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim auxiliaire() As String = New String() {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomc() As String = New String() {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}

        Dim texte As String = ""
        Dim I As Integer
        For I = 0 To 5
            texte = texte & pronomc(I) & ControlChars.Tab & auxiliaire(I) & participe.Text & ControlChars.NewLine
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last four characters: "battre" (six characters) gives "ba", and the participle
        ' becomes "battu". An infinitive shorter than four characters makes Substring throw
        ' ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "ttu"
        ' An empty infinitive makes this Substring throw, so the length check above is not the
        ' only precondition.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated runs each time the window regains focus. The verb reverts to Aconjuguer only when
    ''' it has changed since it was last applied, so a pick from Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeBattre_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is stored before the fields are refilled, so later activations with the same
        ' Aconjuguer return at the first check and leave a verb picked from Verbes in place.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged; both places must change together to
        ' keep radical, participe and premiereL consistent.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "ttu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
