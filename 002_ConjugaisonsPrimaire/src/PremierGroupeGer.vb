''' <summary>
''' Conjugates a verb whose infinitive ends in two letters that are stripped to get a stem. Picking
''' a verb in Verbes, or activating the form with a new AconjuguerG1, fills infinitif, radical and
''' participe and sets premiereL and radi1. Each simple-tense button then joins a pronoun, a stem
''' and a fixed ending table into Conjugaison, and colors each ending red by scanning for line
''' feeds. The compound-tense buttons instead join an auxiliary table with participe.Text and leave
''' the text uncolored. The tense handlers read the fields set by the two loaders, so one of the
''' loaders must run first.
''' </summary>
Public Class PremierGroupeGer
    ''' <summary>
    ''' Stem with its last é turned into è when that é sits two or three characters from the stem
    ''' end; used for the singular forms and ils, elles.
    ''' </summary>
    Dim radi1 As String
    ''' <summary>
    ''' First letter of the infinitive, tested against vowels to choose the elided j' pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last AconjuguerG1 value loaded on activation, so an unchanged value does not overwrite a
    ''' verb chosen from the list.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronoun column padded with tabs so the lines align; index 6 is the elided first-person form,
    ''' used in place of index 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim I As Integer
        ' Endings are padded with spaces to four characters so the coloring loop can select a
        ' fixed width; nous takes eons, which keeps an e between the stem and the o.
        Dim Fin() As String = {"e   ", "es  ", "e   ", "eons", "ez  ", "ent "}
        Dim resultat As String = ""
        ' Singular persons use radi1. With protéger, radical protég gives radi1 protèg, so the
        ' result is je protège, while nous protégeons takes radical.Text.
        For I = 0 To 2
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                resultat = resultat + pronom(6) + vbTab + radi1 + Fin(I) + vbCrLf
            Else : resultat = resultat + pronom(I) + vbTab + radi1 + Fin(I) + vbCrLf
            End If
        Next I
        For I = 3 To 5
            ' Only ils, elles returns to radi1, which gives protègent.
            If (I = 5) Then
                resultat = resultat + pronom(I) + vbTab + radi1 + Fin(I) + vbCrLf
            Else : resultat = resultat + pronom(I) + vbTab + radical.Text + Fin(I) + vbCrLf
            End If
        Next I
        Conjugaison.Text = resultat
        ' InStr is 1-based, and each search starts one past the last line feed found. Select(posit
        ' - 5, 4) covers the four characters just before each line feed, which is the padded
        ' ending when the control holds each line break as one character.
        Dim posit As Integer = 1
        Do Until posit = 0
            posit = InStr(posit + 1, Conjugaison.Text, vbLf)
            If posit = 0 Then Exit Do
            Conjugaison.Select(posit - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim I As Integer
        ' Endings are six characters wide. eais, eait and eaient keep the e, while ions and iez
        ' attach straight to the stem. Every person uses radical.Text, with no è stem.
        Dim Fin() As String = {"eais  ", "eais  ", "eait  ", "ions  ", "iez   ", "eaient"}
        Dim resultat As String = ""
        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                resultat = resultat + pronom(6) + vbTab + radical.Text + Fin(I) + vbCrLf
            Else : resultat = resultat + pronom(I) + vbTab + radical.Text + Fin(I) + vbCrLf
            End If
        Next I
        Conjugaison.Text = resultat
        Dim posit As Integer = 1
        Do Until posit = 0
            posit = InStr(posit + 1, Conjugaison.Text, vbLf)
            If posit = 0 Then Exit Do
            ' Width 6 matches the padded imparfait endings, in the same scheme as the present
            ' tense.
            Conjugaison.Select(posit - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim I As Integer
        ' Endings are five characters wide. All forms use the unaccented radical, so protéger
        ' gives je protégerai.
        Dim Fin() As String = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}
        Dim resultat As String = ""
        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                resultat = resultat + pronom(6) + vbTab + radical.Text + Fin(I) + vbCrLf
            Else : resultat = resultat + pronom(I) + vbTab + radical.Text + Fin(I) + vbCrLf
            End If
        Next I
        Conjugaison.Text = resultat
        Dim posit As Integer = 1
        Do Until posit = 0
            posit = InStr(posit + 1, Conjugaison.Text, vbLf)
            If posit = 0 Then Exit Do
            Conjugaison.Select(posit - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim I As Integer
        ' The imperative has three forms and no pronouns, so each line is only stem plus ending;
        ' only the first form uses radi1.
        Dim Fin() As String = {"e   ", "eons", "ez  "}
        Dim resultat As String = ""
        For I = 0 To 2
            If I = 0 Then
                resultat = resultat + radi1 + Fin(I) + vbCrLf
            Else : resultat = resultat + radical.Text + Fin(I) + vbCrLf
            End If
        Next I
        Conjugaison.Text = resultat
        Dim posit As Integer = 1
        Do Until posit = 0
            posit = InStr(posit + 1, Conjugaison.Text, vbLf)
            If posit = 0 Then Exit Do
            Conjugaison.Select(posit - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim I As Integer
        ' Endings are five characters wide; èrent is the only one without an inserted e, and it
        ' carries its own accent.
        Dim Fin() As String = {"eai  ", "eas  ", "ea   ", "eâmes", "eâtes", "èrent"}
        Dim resultat As String = ""
        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                resultat = resultat + pronom(6) + vbTab + radical.Text + Fin(I) + vbCrLf
            Else : resultat = resultat + pronom(I) + vbTab + radical.Text + Fin(I) + vbCrLf
            End If
        Next I
        Conjugaison.Text = resultat
        Dim posit As Integer = 1
        Do Until posit = 0
            posit = InStr(posit + 1, Conjugaison.Text, vbLf)
            If posit = 0 Then Exit Do
            Conjugaison.Select(posit - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim Auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list shadows the field. Every auxiliary here starts with a vowel, so the
        ' first person is always j' and no vowel test is needed.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim I As Integer
        Dim resultat As String = ""
        For I = 0 To 5
            resultat = resultat + pronom(I) + vbTab + Auxiliaire(I) + participe.Text + vbCrLf
        Next I
        ' Compound tenses get no red coloring; the whole line is the auxiliary plus
        ' participe.Text.
        Conjugaison.Text = resultat
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim Auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim I As Integer
        Dim resultat As String = ""
        For I = 0 To 5
            resultat = resultat + pronom(I) + vbTab + Auxiliaire(I) + participe.Text + vbCrLf
        Next I
        Conjugaison.Text = resultat
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim I As Integer
        Dim resultat As String = ""
        For I = 0 To 5
            resultat = resultat + pronom(I) + vbTab + Auxiliaire(I) + participe.Text + vbCrLf
        Next I
        Conjugaison.Text = resultat
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim I As Integer
        Dim resultat As String = ""
        For I = 0 To 5
            resultat = resultat + pronom(I) + vbTab + Auxiliaire(I) + participe.Text + vbCrLf
        Next I
        Conjugaison.Text = resultat
    End Sub


    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Surrounding spaces are trimmed so that the two characters removed are the infinitive
        ' ending. The infinitive must be at least two characters long, or Substring fails.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' The participle is the radical plus é, which the four compound-tense buttons reuse.
        participe.Text = radical.Text & "é"
        premiereL = infinitif.Text.Substring(0, 1)
        ' With protég, of length 6, é is at index 4, which equals Length - 2, so radi1 becomes
        ' protèg. An é further from the end leaves radi1 equal to the radical.
        Dim position As Integer = radical.Text.LastIndexOf("é")
        If position >= 0 And (position = radical.Text.Length - 2 Or position = radical.Text.Length - 3) Then
            radi1 = radical.Text.Substring(0, position) & "è" & radical.Text.Substring(position + 1)
        Else : radi1 = radical.Text
        End If
    End Sub


    ''' <summary>
    ''' Activated fires each time the form regains focus; AconjuguerG1 is loaded only when it has
    ''' changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub PremierGroupeGer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' When AconjuguerG1 matches, nothing is rederived. Otherwise the new value is recorded
        ' first, so later activations skip the load.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1
        ' This is the same derivation as Verbes_SelectedIndexChanged, but without trimming. Both
        ' entry points leave radical, participe, premiereL and radi1 consistent for the tense
        ' buttons.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"
        premiereL = infinitif.Text.Substring(0, 1)
        Dim position As Integer = radical.Text.LastIndexOf("é")
        If position >= 0 And (position = radical.Text.Length - 2 Or position = radical.Text.Length - 3) Then
            radi1 = radical.Text.Substring(0, position) & "è" & radical.Text.Substring(position + 1)
        Else : radi1 = radical.Text
        End If
    End Sub

End Class
