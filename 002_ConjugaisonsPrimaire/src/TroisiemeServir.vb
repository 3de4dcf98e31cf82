''' <summary>
''' Conjugates verbs that follow the servir pattern by splitting the chosen infinitive into a stem
''' and appending tense endings to it. Verbs_SelectedIndexChanged and TroisiemeServir_Activated both
''' derive the stem, past participle and first letter into radical, participe and premiereL. The
''' tense handlers read those values, so a verb must be set before a tense button gives meaningful
''' output. Simple tenses write one line per person into Conjugaison and then colour each ending
''' red, while compound tenses pair an avoir form with the participle and add no colour.
''' </summary>
Public Class TroisiemeServir
    ''' <summary>
    ''' First character of the current infinitive, kept so the first-person line can choose between
    ''' je and j'.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs align the verb column; entries 0 to 5 follow the person order of every desinence array,
    ''' and entry 6, j', replaces entry 0 for vowel-initial verbs.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim compteur As Integer
        Dim texte As String

        ' Each ending is padded to four characters so it always ends at the same distance before
        ' the line break, which the highlight loop relies on; with stem ser, vons gives servons
        ' and s gives sers.
        Dim desinence() As String = {"s   ", "s   ", "t   ", "vons", "vez ", "vent"}
        texte = ""
        compteur = 0
        Do
            ' Elision applies only to the first line and only for lowercase a, e, i, o, u or é, so
            ' a verb starting with h or a capital keeps je.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            End If
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
        ' Starting at 1 makes the first InStr search begin at position 2, and each later search
        ' begins just after the line break found before, until InStr returns 0 past the last line.
        compteur = 1
        Do
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            ' The offsets assume each line ends with a single LF in Conjugaison.Text, as a
            ' RichTextBox stores line breaks; for sers followed by three spaces, the LF is at
            ' position 8, so Select(3, 4) colours the four-character ending slot.
            Conjugaison.Select(compteur - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
  
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim compteur As Integer
        Dim texte As String
        ' Imperfect endings are padded to six characters, so the highlight below selects six
        ' characters ending just before each line feed; stem ser gives servais and servions.
        Dim desinence() As String = {"vais  ", "vais  ", "vait  ", "vions ", "viez  ", "vaient"}
        texte = ""
        compteur = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            End If
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
        compteur = 1
        Do
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            Conjugaison.Select(compteur - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim compteur As Integer
        Dim texte As String
        ' Future endings carry the v of the verb, so stem ser gives servirai and serviront; all
        ' are six characters wide for the highlight offset.
        Dim desinence() As String = {"virai ", "viras ", "vira  ", "virons", "virez ", "viront"}

        texte = ""
        compteur = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            End If
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
        compteur = 1
        Do
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            Conjugaison.Select(compteur - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim compteur As Integer
        Dim texte As String
        ' Only three imperative persons are built and no pronoun is written, so each line is stem
        ' plus ending, such as sers, servons and servez.
        Dim desinence() As String = {"s   ", "vons", "vez "}
        texte = ""
        compteur = 0
        Do
            texte = texte & radical.Text & desinence(compteur) & vbCrLf
            compteur = compteur + 1
        Loop Until compteur = 3
        Conjugaison.Text = texte
        compteur = 1
        Do
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            Conjugaison.Select(compteur - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim compteur As Integer
        Dim texte As String
        ' Passé simple endings are six characters wide, matching the Select(compteur - 7, 6)
        ' offset; stem ser gives servis and servîmes.
        Dim desinence() As String = {"vis   ", "vis   ", "vit   ", "vîmes ", "vîtes ", "virent"}
        texte = ""
        compteur = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & desinence(compteur) & vbCrLf
            End If
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
        compteur = 1
        Do
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            Conjugaison.Select(compteur - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the class field and starts with j' because every auxiliary form
        ' used by the compound tenses here begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compteur As Integer
        Dim texte As String
        texte = ""
        compteur = 0
        Do
            ' Each line is pronoun, auxiliary and participle, for example j' ai servi; compound
            ' tenses skip the red highlight, so the auxiliary widths need no padding.
            texte = texte & pronom(compteur) & vbTab & avoir(compteur) & participe.Text & vbCrLf
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Imperfect of avoir, giving the plus-que-parfait such as nous avions servi.
        Dim avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}

        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim compteur As Integer
        Dim texte As String
        texte = ""
        compteur = 0
        Do
            texte = texte & pronom(compteur) & vbTab & avoir(compteur) & participe.Text & vbCrLf
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
    End Sub


    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir, giving the passé antérieur such as ils eurent servi.
        Dim avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}

        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim compteur As Integer
        Dim texte As String
        texte = ""
        compteur = 0
        Do
            texte = texte & pronom(compteur) & vbTab & avoir(compteur) & participe.Text & vbCrLf
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future of avoir, giving the futur antérieur such as vous aurez servi.
        Dim avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}

        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim compteur As Integer
        Dim texte As String
        texte = ""
        compteur = 0
        Do
            texte = texte & pronom(compteur) & vbTab & avoir(compteur) & participe.Text & vbCrLf
            compteur = compteur + 1
        Loop Until compteur = 6
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The stem is the infinitive minus its last three characters, so servir gives ser;
        ' Substring throws when the item has fewer than three characters.
        radical.Text = (infinitif.Text).Substring(0, (Len(infinitif.Text) - 3))
        ' The participle is stem plus vi, so ser gives servi, used by every compound tense.
        participe.Text = radical.Text & "vi"
        ' Only the first character is kept, and the vowel test in the tense handlers compares it
        ' case-sensitively.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeServir_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus. It overwrites a verb picked from the
        ' list with Aconjuguer only when it has changed since it was last applied.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before it is applied, so later activations with the same
        ' Aconjuguer leave the current verb untouched.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as a list selection, so tense buttons behave identically whichever way
        ' the verb arrived.
        radical.Text = (infinitif.Text).Substring(0, (Len(infinitif.Text) - 3))
        participe.Text = radical.Text & "vi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
