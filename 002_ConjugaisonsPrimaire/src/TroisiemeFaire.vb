' Shows the conjugation tables for verbs of the faire family, chosen either in the Verbes list or
' through ModuleTroisiemeGroupe.Aconjuguer when the window is activated. Both paths set three
' things that every tense button relies on: the infinitive, the stem (the infinitive without its
' last four characters) and the past participle (stem plus "ait"). They also store the first
' letter in premiereL. Each simple-tense handler joins pronoun, stem and a fixed-width ending into
' lines, writes them to Conjugaison and colours each ending red. The compound tenses put a form of
' avoir before the participle and add no colour. The Imports lets Red be written unqualified.
Imports System.Drawing.Color
Public Class TroisiemeFaire
    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is loaded; the simple tenses read it
    ''' to choose between "je" and "j'" on the first line.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer that was copied into the labels; the
    ''' Activated handler compares against it.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad the pronouns so the forms line up in one column. Index 6, the elided "j'", is kept
    ''' last so that indices 0 to 5 match the six persons in the loops.
    ''' </summary>
    Dim pronom() As String = {"je " + ControlChars.Tab + ControlChars.Tab, _
                                  "tu " + ControlChars.Tab + ControlChars.Tab, _
                                  "il, elle, on ", _
                                  "nous " + ControlChars.Tab, _
                                  "vous " + ControlChars.Tab, _
                                  "ils, elles " + ControlChars.Tab, _
                                  "j' " + ControlChars.Tab + ControlChars.Tab}
    'présent
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded with spaces to six characters, so the colouring loop can select a
        ' fixed width before each line break whatever the person.
        Dim fin() As String = {"ais   ", _
                        "ais   ", _
                        "ait   ", _
                        "aisons", _
                        "aites ", _
                        "ont   "}
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5 'donner les différentes terminaisons

            ' Only the first person singular is elided, and only when the infinitive starts with
            ' one of these six vowels. With "défaire" the first line uses pronom(6) and gives "j'
            ' ... défais".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine

            Else
                texte = texte + pronom(i) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine
            End If

        Next i
        'selectionner les differentes terminaisons pour les colorier
        Conjugaison.Text = texte
        ' Marks every ending: each search starts just after the previous line feed, and the loop
        ' stops when InStr returns 0 after the last line.
        Dim a As Integer = 1
        While a <> 0
            ' InStr is 1-based. With the stem "f", the first line is "je" + space + three tabs (6
            ' characters), then "f" and the 6-character ending, so the line feed sits at index 13
            ' and InStr returns 14.
            a = InStr(a + 1, Conjugaison.Text, ControlChars.Lf)
            If a = 0 Then Exit While
            ' a - 7 turns the 1-based position into the start of the six characters before the
            ' line feed. In the example, Select(7, 6) covers indices 7 to 12, which is "ais" and
            ' its padding. The offsets assume that each line break in Conjugaison.Text is a single
            ' Lf character.
            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Red
        End While
    End Sub
    'imparfait
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Imperfect endings padded to eight characters, the length of "aisaient", which is why the
        ' selection below uses a - 9 and a width of 8.
        Dim fin() As String = {"aisais  ", _
                        "aisais  ", _
                        "aisait  ", _
                        "aisions ", _
                        "aisiez  ", _
                        "aisaient"}
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5 'donner les différentes terminaisons

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine

            Else
                texte = texte + pronom(i) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine
            End If
        Next i
        'selectionner les differentes terminaisons pour les colorier
        Conjugaison.Text = texte
        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, ControlChars.Lf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 9, 8)
            Conjugaison.SelectionColor = Red
        End While
    End Sub
    'futur
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Future endings are all five characters long, which matches Select(a - 6, 5) further
        ' down.
        Dim fin() As String = {"erai ", _
                        "eras ", _
                        "era  ", _
                        "erons", _
                        "erez ", _
                        "eront"}
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5 'donner les différentes terminaisons

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine

            Else
                texte = texte + pronom(i) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine
            End If
        Next i
        'selectionner les differentes terminaisons pour les colorier
        Conjugaison.Text = texte
        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, ControlChars.Lf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 6, 5)
            Conjugaison.SelectionColor = Red
        End While
    End Sub
    'impératif
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three persons (tu, nous, vous), and it shows no pronoun, so no
        ' vowel check is needed here.
        Dim fin() As String = {"ais   ", _
                        "aisons", _
                        "aites "}
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 2 'donner les différentes terminaisons
            texte = texte + radical.Text + fin(i) + ControlChars.NewLine
        Next i
        'selectionner les differentes terminaisons pour les colorier
        Conjugaison.Text = texte
        ' The same six-character selection as in the present tense works here, because the ending
        ' is still the last thing before each line feed.
        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, ControlChars.Lf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Red
        End While
    End Sub
    'passe simple
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Simple past endings padded to five characters, matching Select(a - 6, 5); "îmes" and
        ' "îtes" hold the circumflex as one character each.
        Dim fin() As String = {"is   ", _
                        "is   ", _
                        "it   ", _
                        "îmes ", _
                        "îtes ", _
                        "irent"}
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5 'donner les différentes terminaisons

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine

            Else
                texte = texte + pronom(i) + ControlChars.Tab + radical.Text + fin(i) + ControlChars.NewLine
            End If
        Next i
        'selectionner les differentes terminaisons pour les colorier
        Conjugaison.Text = texte
        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, ControlChars.Lf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 6, 5)
            Conjugaison.SelectionColor = Red
        End While
    End Sub
    'le passe composé
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        'On commence par déclarer un tableau avec les terminaisons du verbe avoir
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the class field. It starts with "j'" because every form of avoir
        ' used here begins with a vowel.
        Dim pronom() As String = {"j' " + ControlChars.Tab + ControlChars.Tab, _
                                  "tu " + ControlChars.Tab + ControlChars.Tab, _
                                  "il, elle, on ", _
                                  "nous " + ControlChars.Tab, _
                                  "vous " + ControlChars.Tab, _
                                  "ils, elles " + ControlChars.Tab}
        Dim texte As String = ""
        For i = 0 To 5
            ' Builds pronoun, auxiliary, then participe.Text. The participle comes from the stem
            ' plus "ait", so "défaire" gives "j' ... ai défait". No colouring step follows.
            texte = texte + pronom(i) + ControlChars.Tab + terminaison(i) + participe.Text + ControlChars.NewLine

        Next i
        Conjugaison.Text = texte

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        'On commence par déclarer un tableau avec les terminaisons du verbe avoir
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " + ControlChars.Tab + ControlChars.Tab, _
                                  "tu " + ControlChars.Tab + ControlChars.Tab, _
                                  "il, elle, on ", _
                                  "nous " + ControlChars.Tab, _
                                  "vous " + ControlChars.Tab, _
                                  "ils, elles " + ControlChars.Tab}
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte + pronom(i) + ControlChars.Tab + terminaison(i) + participe.Text + ControlChars.NewLine

        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        'On commence par déclarer un tableau avec les terminaisons du verbe avoir
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " + ControlChars.Tab + ControlChars.Tab, _
                                  "tu " + ControlChars.Tab + ControlChars.Tab, _
                                  "il, elle, on ", _
                                  "nous " + ControlChars.Tab, _
                                  "vous " + ControlChars.Tab, _
                                  "ils, elles " + ControlChars.Tab}
        Dim texte As String = ""

        For i = 0 To 5
            texte = texte + pronom(i) + ControlChars.Tab + terminaison(i) + participe.Text + ControlChars.NewLine

        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        'On crée un tableau avec les terminaisons du verbe avoir
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " + ControlChars.Tab + ControlChars.Tab, _
                                  "tu " + ControlChars.Tab + ControlChars.Tab, _
                                  "il, elle, on ", _
                                  "nous " + ControlChars.Tab, _
                                  "vous " + ControlChars.Tab, _
                                  "ils, elles " + ControlChars.Tab}
        Dim texte As String = ""

        For i = 0 To 5
            texte = texte + pronom(i) + ControlChars.Tab + terminaison(i) + participe.Text + ControlChars.NewLine

        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Loads the verb picked in the list, then derives the stem by removing the last four
        ' characters ("refaire" gives "ref"), the participle "refait" and premiereL. An infinitive
        ' shorter than four characters makes Substring throw, and the labels must be set before
        ' any tense button can give a meaningful table.
        infinitif.Text = Verbes.SelectedItem.ToString
        'On calcule le Radical du verbe
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        'On écrit le participe passé
        participe.Text = radical.Text + "ait"
        'On cherche première lettre de l'infinitif
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires each time the window regains focus. The labels are reloaded from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since it was last applied, so a
    ''' verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeFaire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Returning early here leaves in place a verb the user has since picked in Verbes, until
        ' the module value changes again.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Stored before the labels are rebuilt, so the next activation with the same module value
        ' returns at once.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        ' From here on it repeats the derivation of stem, participle and first letter used by the
        ' list handler. The two copies must stay in step.
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        'On calcule le Radical du verbe
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        'On écrit le participe passé
        participe.Text = radical.Text + "ait"
        'On cherche première lettre de l'infinitif
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
