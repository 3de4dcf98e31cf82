''' <summary>
''' Shows the conjugation of one verb that ends in "cevoir", for a word given either by
''' ModuleTroisiemeGroupe.Aconjuguer when the window is activated or by a choice in the Verbes list.
''' Both entry points set the same three labels and the field premiereL. Each tense button then
''' builds its own table from the radical or participle label. The simple tenses join pronoun, tab,
''' radical and a fixed-width ending, then colour each ending red in Conjugaison. The compound
''' tenses join a form of "avoir" with the participle and apply no colouring.
''' </summary>
Public Class TroisiemeRecevoir
    ''' <summary>
    ''' First character of the infinitive. The simple-tense handlers test it to swap "je" for the
    ''' elided "j'" on the first row.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order, and index 6 is the elided first person. The
    ''' trailing tabs make the pronoun column line up before the extra tab each handler adds.
    ''' </summary>
    Dim pronom() As String = New String() {"je " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9), "j' " & ChrW(9) & ChrW(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim nombre As Integer
        Dim texte As String
        ' Every ending is exactly 7 characters, padded with spaces, because the highlight loop
        ' below selects a fixed length back from each line break. Changing a width here means
        ' changing the Select arguments too.
        Dim terminaison() As String = New String() {"çois   ", "çois   ", "çoit   ", "cevons ", "cevez  ", "çoivent"}
        texte = ""
        For nombre = 0 To 5 Step 1
            ' Elision applies only to row 0 and only for a first letter in this set. For example,
            ' "apercevoir" starts with "a", so the row reads "j'" followed by "aperçois".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And nombre = 0 Then
                texte = texte & pronom(6) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            Else
                texte = texte & pronom(nombre) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        ' InStr is 1-based and returns 0 when no further line feed exists, which ends the loop.
        ' Starting at 1 makes the first search begin at position 2. The offsets assume the text
        ' read back from Conjugaison has one character per line break. For "recevoir" the first
        ' line is 15 characters, so the line feed is at position 16 and Select(8, 7) covers the
        ' 7-character ending.
        nombre = 1
        While nombre <> 0
            nombre = InStr(nombre + 1, Conjugaison.Text, vbLf)
            If nombre = 0 Then Exit While
            Conjugaison.Select(nombre - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim nombre As Integer
        Dim texte As String
        ' Endings here are 8 characters wide, which is why the selection below uses nombre - 9 and
        ' length 8.
        Dim terminaison() As String = New String() {"cevais  ", "cevais  ", "cevait  ", "cevions ", "ceviez  ", "cevaient"}
        texte = ""
        For nombre = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And nombre = 0 Then
                texte = texte & pronom(6) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            Else
                texte = texte & pronom(nombre) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        nombre = 1
        While nombre <> 0
            nombre = InStr(nombre + 1, Conjugaison.Text, vbLf)
            If nombre = 0 Then Exit While
            Conjugaison.Select(nombre - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim nombre As Integer
        Dim texte As String
        ' All future endings are padded to 7 characters, matching Select(nombre - 8, 7) below.
        Dim terminaison() As String = New String() {"cevrai ", "cevras ", "cevra  ", "cevrons", "cevrez ", "cevront"}
        texte = ""
        For nombre = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And nombre = 0 Then
                texte = texte & pronom(6) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            Else
                texte = texte & pronom(nombre) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        nombre = 1
        While nombre <> 0
            nombre = InStr(nombre + 1, Conjugaison.Text, vbLf)
            If nombre = 0 Then Exit While
            Conjugaison.Select(nombre - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim nombre As Integer
        Dim texte As String
        ' The imperative has only three forms and no pronoun column, so each line is just the
        ' radical and a 6-character ending. That gives Select(nombre - 7, 6).
        Dim terminaison() As String = New String() {"çois  ", "cevons", "cevez "}
        texte = ""
        For nombre = 0 To 2 Step 1
            texte = texte & radical.Text & terminaison(nombre) & vbNewLine
        Next
        Conjugaison.Text = texte
        nombre = 1
        While nombre <> 0
            nombre = InStr(nombre + 1, Conjugaison.Text, vbLf)
            If nombre = 0 Then Exit While
            Conjugaison.Select(nombre - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Endings are 6 characters wide, matching Select(nombre - 7, 6) below.
        Dim terminaison() As String = New String() {"çus   ", "çus   ", "çut   ", "çûmes ", "çûtes ", "çurent"}
        Dim nombre As Integer
        Dim texte As String
        texte = ""
        For nombre = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And nombre = 0 Then
                texte = texte & pronom(6) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            Else
                texte = texte & pronom(nombre) & ChrW(9) & radical.Text & terminaison(nombre) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        nombre = 1
        While nombre <> 0
            nombre = InStr(nombre + 1, Conjugaison.Text, vbLf)
            If nombre = 0 Then Exit While
            Conjugaison.Select(nombre - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The compound tenses use "avoir" plus the participle label and leave all text uncoloured.
        ' This local pronom hides the field and starts with "j'", because every auxiliary form
        ' begins with a vowel.
        Dim auxiliaire() As String = New String() {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' No elided entry at index 6 is needed here, since row 0 is already "j'".
        Dim pronom() As String = New String() {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim texte As String = ""
        Dim nombre As Integer
        For nombre = 0 To 5 Step 1
            texte = texte & pronom(nombre) & ChrW(9) & auxiliaire(nombre) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' The same pattern is used with the imperfect of "avoir", giving the pluperfect.
        Dim auxiliaire() As String = New String() {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = New String() {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim texte As String = ""
        Dim nombre As Integer
        For nombre = 0 To 5 Step 1
            texte = texte & pronom(nombre) & ChrW(9) & auxiliaire(nombre) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The same pattern is used with the simple past of "avoir", giving the past anterior.
        Dim auxiliaire() As String = New String() {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = New String() {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim texte As String = ""
        Dim nombre As Integer
        For nombre = 0 To 5 Step 1
            texte = texte & pronom(nombre) & ChrW(9) & auxiliaire(nombre) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The same pattern is used with the future of "avoir", giving the future anterior.
        Dim auxiliaire() As String = New String() {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = New String() {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim texte As String = ""
        Dim nombre As Integer
        For nombre = 0 To 5 Step 1
            texte = texte & pronom(nombre) & ChrW(9) & auxiliaire(nombre) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub


    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' The radical is the infinitive minus its last 6 characters ("cevoir"). For example,
        ' "recevoir" gives "re". The infinitive must be at least 6 characters long, or Substring
        ' raises an exception.
        radical.Text = infinitif.Text().Substring(0, Len(infinitif.Text) - 6)
        ' The participle is the radical plus "çu", so "recevoir" gives "reçu". The compound-tense
        ' handlers read it from this label.
        participe.Text = radical.Text & "çu"
        ' This needs a non-empty infinitive, and it must be updated together with the radical so
        ' that the elision test matches the displayed verb.
        premiereL = infinitif.Text().Substring(0, 1)
    End Sub

    Private Sub TroisiemeRecevoir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TroisiemeRecevoir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the window regains focus. The labels go back to
        ' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since it was last applied, so a
        ' verb chosen from the list is kept.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before the labels are rebuilt, so later activations with the same
        ' value leave the current verb untouched.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' This repeats the derivation in Verbes_SelectedIndexChanged, and both must stay identical
        ' so either entry point gives the same labels.
        radical.Text = infinitif.Text().Substring(0, Len(infinitif.Text) - 6)
        participe.Text = radical.Text & "çu"
        premiereL = infinitif.Text().Substring(0, 1)
    End Sub
End Class
