''' <summary>
''' Conjugates verbs of the "rire" pattern on a form. A verb arrives either from the Verbes list or
''' from Aconjuguer when the form is activated. Both paths fill infinitif, radical, participe and
''' premiereL, and the tense buttons only read those. Simple tenses build each line as pronoun, tab,
''' radical and a fixed-width ending, then scan the text for line breaks to colour each ending red.
''' Compound tenses write a form of avoir followed by participe.Text, with no colouring, so a verb
''' must be chosen before any tense button gives a full result.
''' </summary>
Public Class TroisiemeRire
    ''' <summary>
    ''' First character of the infinitive, compared with vowels to pick the elided "j'" form. It
    ''' stays Nothing until a verb is applied, so the plain "je" line is used until then.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by the Activated handler, so each value is loaded only once.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons and index 6 is the elided "j'", used only for the first
    ''' person. The trailing tabs pad each pronoun so the verb forms line up in one column.
    ''' </summary>
    Private pronom() As String = New String(6) {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9), "j' " + Chr(9) + Chr(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim texte As String
        texte = ""
        Dim i As Integer
        Dim terminaisons() As String
        ' Every ending is padded with spaces to exactly four characters, because the colouring
        ' loop below selects a fixed four characters before each line break.
        terminaisons = New String(5) {"is  ", "is  ", "it  ", "ions", "iez ", "ient"}
        For i = 0 To 5
            ' Only the first person is elided. For "rire", premiereL is "r", so line one reads
            ' "je", two tabs, then "ris  ".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += (pronom(6) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            Else
                texte += (pronom(i) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            End If
        Next i
        ' Setting Text replaces the whole content and its colours, so the red highlighting must be
        ' reapplied after every rebuild.
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        ' position starts at 1, so the search begins at the second character. The loop ends when
        ' InStr returns 0 after the last line break.
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            ' Conjugaison.Text holds each line break as a single Chr(10), and InStr is 1-based, so
            ' the four characters before it start at position - 5. For "rire", line one is 11
            ' characters, InStr gives 12, and Select(7, 4) covers "is  ".
            Me.Conjugaison.Select(position - 5, 4)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim texte As String
        texte = ""
        Dim i As Integer
        Dim terminaisons() As String
        terminaisons = New String(5) {"iais  ", "iais  ", "iait  ", "iions ", "iiez  ", "iaient"}
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += (pronom(6) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            Else
                texte += (pronom(i) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            End If
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Me.Conjugaison.Select(position - 7, 6)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim texte As String
        texte = ""
        Dim i As Integer
        Dim terminaisons() As String
        ' The endings are padded to five characters to match "irons" and "iront". The loop selects
        ' five characters starting at position - 6.
        terminaisons = New String(5) {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += (pronom(6) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            Else
                texte += (pronom(i) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            End If
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Me.Conjugaison.Select(position - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' The imperative has three forms and no pronouns, so there is no elision check. The ending
    ''' width of four matches Select(position - 5, 4).
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim texte As String
        texte = ""
        Dim i As Integer
        Dim terminaisons() As String
        terminaisons = New String(2) {"is  ", "ions", "iez "}
        For i = 0 To 2
            texte += (radical.Text & terminaisons(i) & vbCrLf)
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Me.Conjugaison.Select(position - 5, 4)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim texte As String

        Dim i As Integer
        Dim terminaisons() As String
        ' The endings are padded to five characters to match "irent", the same width and selection
        ' offsets as the future.
        terminaisons = New String(5) {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        texte = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte += (pronom(6) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            Else
                texte += (pronom(i) & Chr(9) & radical.Text & terminaisons(i) & vbCrLf)
            End If
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Me.Conjugaison.Select(position - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds the passé composé from the present of avoir plus the participle. The local pronom
    ''' hides the field, and its first entry is always "j'" because the auxiliary starts with a
    ''' vowel.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim texte As String
        Dim terminaisons() As String
        ' These endings vary in length and get no colouring, so they need no padding.
        terminaisons = New String(5) {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronom() As String
        pronom = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            texte += (pronom(i) & Chr(9) & terminaisons(i) & participe.Text & vbCrLf)
        Next i
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Builds the plus-que-parfait from the imperfect of avoir plus participe.Text, laid out the
    ''' same way as the passé composé.
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim texte As String
        Dim terminaisons() As String
        terminaisons = New String(5) {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String
        pronom = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            texte += (pronom(i) & Chr(9) & terminaisons(i) & participe.Text & vbCrLf)
        Next i
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Builds the passé antérieur from the passé simple of avoir plus the participle.
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim texte As String
        Dim terminaisons() As String
        terminaisons = New String(5) {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String
        pronom = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            texte += (pronom(i) & Chr(9) & terminaisons(i) & participe.Text & vbCrLf)
        Next i
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Builds the futur antérieur from the future of avoir plus the participle. For "sourire" the
    ''' first line reads "j'", tabs, "aurai souri".
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim texte As String
        Dim terminaisons() As String
        terminaisons = New String(5) {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String
        pronom = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            texte += (pronom(i) & Chr(9) & terminaisons(i) & participe.Text & vbCrLf)
        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' Dropping the last three characters removes "ire". "sourire" gives radical "sour",
        ' participe "souri" and premiereL "s". An infinitive shorter than three characters makes
        ' Substring throw an ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeRire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus. A verb picked in Verbes is replaced by
        ' Aconjuguer only when it has changed since it was last applied. Aconjuguer needs at least
        ' three characters.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before it is applied, so later activations with the same
        ' Aconjuguer leave any verb picked in Verbes in place.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' This uses the same derivation as Verbes_SelectedIndexChanged, and the two must stay in
        ' step so both sources give identical radical, participe and premiereL values.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
