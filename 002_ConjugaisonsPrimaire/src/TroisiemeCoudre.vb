''' <summary>
''' Builds French conjugation tables on a form: choosing a verb in Verbes, or activating the form
''' with a new Aconjuguer value, fills infinitif, radical, participe and premiereL, and each tense
''' button then writes six lines into Conjugaison (three for the imperative). Simple tenses join a
''' pronoun, the radical and a fixed-width ending, then color every ending red by finding each line
''' feed. Compound tenses join a pronoun, an auxiliary and the participle, with no coloring. The
''' tense buttons depend on the verb handlers having run first, since they read radical.Text,
''' participe.Text and premiereL.
''' </summary>
Public Class TroisiemeCoudre

    ' Déclaration des variables
    Dim premiereL As String
    ''' <summary>
    ''' Holds the last Aconjuguer value applied by the Activated handler, so a repeat activation
    ''' with the same value returns early.
    ''' </summary>
    Dim dernierAconjuguer As String

    ''' <summary>
    ''' Indexes 0 to 5 are the six persons, padded with tabs so the verb column lines up; "il, elle,
    ''' on " gets no tab because it already reaches the next stop. Index 6, the elided "j' ", is
    ''' used only for the first person before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9), "j' " + Chr(9) + Chr(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        ' Ce programme permet de mettre en rouge certaines syllabes
        ' dans une richtextbox

        Dim o As Integer           ' Position de la lettre dans la chaîne
        Dim i As Integer                ' Compteur
        Dim Phrase As String
        ' Every ending is padded to 4 characters, because the highlight loop selects a fixed 4
        ' characters before each line feed.
        Dim presentC() As String = {"ds  ", "ds  ", "d   ", "sons", "sez ", "sent"}

        Phrase = ""
        i = 0
        Do
            ' The elided pronoun applies only to the first line and only when the infinitive
            ' starts with one of these lowercase vowels or "é"; any other first letter, capitals
            ' included, keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase + pronom(6) + Chr(9) + radical.Text + presentC(i) + Chr(13) + Chr(10)
            Else
                Phrase = Phrase + pronom(i) + Chr(9) + radical.Text + presentC(i) + Chr(13) + Chr(10)
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase

        ' Starting at 1 makes the first search begin at position 2; each pass resumes just after
        ' the previous line feed, and InStr returning 0 ends the loop.
        o = 1
        While o <> 0
            o = InStr(o + 1, Conjugaison.Text, Chr(10))
            If o = 0 Then Exit While
            ' The offsets count one character per line break, as the rich text box gives Text back
            ' with bare line feeds. With "coudre", line one is "je " plus three tabs, "cou", "ds
            ' " and a line feed at position 14, so Select(9, 4) covers exactly "ds  ".
            Conjugaison.Select((o - 5), 4)  ' Positionne le curseur en début de ligne
            ' et selectionne le nbre voulu de caractères
            Conjugaison.SelectionColor = Color.Red ' Met de la couleur rouge
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        Dim o As Integer           ' Position de la lettre dans la chaîne
        Dim i As Integer                ' Compteur
        Dim Phrase As String

        ' All endings are 6 characters wide to match Select((o - 7), 6) below.
        Dim imparfaitC() As String = {"sais  ", "sais  ", "sait  ", "sions ", "siez  ", "saient"}

        Phrase = ""
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase + pronom(6) + Chr(9) + radical.Text + imparfaitC(i) + Chr(13) + Chr(10)
            Else
                Phrase = Phrase + pronom(i) + Chr(9) + radical.Text + imparfaitC(i) + Chr(13) + Chr(10)
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase

        o = 1
        While o <> 0
            o = InStr(o + 1, Conjugaison.Text, Chr(10))
            If o = 0 Then Exit While
            ' Same arithmetic as in the present tense, with 7 and 6 taken from the six-character
            ' endings.
            Conjugaison.Select((o - 7), 6)  ' Positionne le curseur en début de ligne
            ' et selectionne le nbre voulu de caractères
            Conjugaison.SelectionColor = Color.Red ' Met de la couleur rouge
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        Dim o As Integer           ' Position de la lettre dans la chaîne
        Dim i As Integer                ' Compteur
        Dim Phrase As String

        ' All endings are 5 characters wide to match Select((o - 6), 5) below.
        Dim futurC() As String = {"drai ", "dras ", "dra  ", "drons", "drez ", "dront"}

        Phrase = ""
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase + pronom(6) + Chr(9) + radical.Text + futurC(i) + Chr(13) + Chr(10)
            Else
                Phrase = Phrase + pronom(i) + Chr(9) + radical.Text + futurC(i) + Chr(13) + Chr(10)
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase

        o = 1
        While o <> 0
            o = InStr(o + 1, Conjugaison.Text, Chr(10))
            If o = 0 Then Exit While
            Conjugaison.Select((o - 6), 5)  ' Positionne le curseur en début de ligne
            ' et selectionne le nbre voulu de caractères
            Conjugaison.SelectionColor = Color.Red ' Met de la couleur rouge
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click

        Dim o As Integer           ' Position de la lettre dans la chaîne
        Dim i As Integer                ' Compteur
        Dim Phrase As String

        ' Only three forms, with no pronoun column, so the loop stops after index 2 and the vowel
        ' test is not needed; the width of 4 keeps the present-tense offsets.
        Dim imperatifC() As String = {"ds  ", "sons", "sez "}

        Phrase = ""
        i = 0
        Do
            ' Each line is just the radical, the ending and the line break, so the ending still
            ' sits right before each line feed.
            Phrase = Phrase + radical.Text + imperatifC(i) + Chr(13) + Chr(10)
            i = i + 1
        Loop Until i > 2

        Conjugaison.Text = Phrase

        o = 1
        While o <> 0
            o = InStr(o + 1, Conjugaison.Text, Chr(10))
            If o = 0 Then Exit While
            Conjugaison.Select((o - 5), 4)  ' Positionne le curseur en début de ligne
            ' et selectionne le nbre voulu de caractères
            Conjugaison.SelectionColor = Color.Red ' Met de la couleur rouge
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        Dim o As Integer           ' Position de la lettre dans la chaîne
        Dim i As Integer                 ' Compteur
        Dim Phrase As String

        ' Padded to 6 characters, matching Select((o - 7), 6) below.
        Dim passeSimpleC() As String = {"sis   ", "sis   ", "sit   ", "sîmes ", "sîtes ", "sirent"}
        Phrase = ""
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase + pronom(6) + Chr(9) + radical.Text + passeSimpleC(i) + Chr(13) + Chr(10)
            Else
                Phrase = Phrase + pronom(i) + Chr(9) + radical.Text + passeSimpleC(i) + Chr(13) + Chr(10)
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase

        o = 1
        While o <> 0
            o = InStr(o + 1, Conjugaison.Text, Chr(10))
            If o = 0 Then Exit While
            Conjugaison.Select((o - 7), 6)  ' Positionne le curseur en début de ligne
            ' et selectionne le nbre voulu de caractères
            Conjugaison.SelectionColor = Color.Red ' Met de la couleur rouge
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click

        Dim i As Integer                 ' Compteur
        Dim Phrase As String
        ' Every auxiliary here begins with a vowel, so the local pronoun list always uses "j' "
        ' and premiereL is not consulted.
        Dim auxP() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}

        Dim prono() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Phrase = ""
        i = 0
        Do
            ' The participle is appended after the auxiliary, and nothing is colored, so the line
            ' widths do not need to match.
            Phrase = Phrase + prono(i) + Chr(9) + auxP(i) + participe.Text + Chr(13) + Chr(10)
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click

        Dim i As Integer                 ' Compteur
        Dim Phrase As String
        Dim auxPP() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}

        ' This local array hides the pronom field inside this handler; it starts with "j' "
        ' because every auxiliary begins with a vowel.
        Dim pronom() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Phrase = ""
        i = 0
        Do
            Phrase = Phrase + pronom(i) + Chr(9) + auxPP(i) + participe.Text + Chr(13) + Chr(10)
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click

        Dim i As Integer                 ' Compteur
        Dim Phrase As String
        ' Forms of the auxiliary in the simple past; the local pronom below again hides the field.
        Dim auxPA() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}

        Dim pronom() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Phrase = ""
        i = 0
        Do
            Phrase = Phrase + pronom(i) + Chr(9) + auxPA(i) + participe.Text + Chr(13) + Chr(10)
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click

        Dim i As Integer                 ' Compteur
        Dim Phrase As String
        ' Forms of the auxiliary in the future, joined the same way as the other compound tenses.
        Dim auxFA() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}

        Dim pronom() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Phrase = ""
        i = 0
        Do
            Phrase = Phrase + pronom(i) + Chr(9) + auxFA(i) + participe.Text + Chr(13) + Chr(10)
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = Phrase
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged

        infinitif.Text = Verbes.SelectedItem.ToString
        ' The radical is the infinitive minus its last three characters: "coudre" (6 characters)
        ' gives Substring(0, 3) = "cou". An item shorter than three characters makes Substring
        ' throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is the radical plus "su", so "cou" gives "cousu".
        participe.Text = radical.Text + "su"
        ' Only the first character is kept, for the vowel test that picks the elided pronoun in
        ' the simple tenses.
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    Private Sub TroisiemeCoudre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TroisiemeCoudre_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus. The verb is set to Aconjuguer only
        ' when Aconjuguer has changed, so a choice made in the list is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before the fields are filled, so later activations with the same
        ' value leave the current verb alone.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Repeats the derivation done in Verbes_SelectedIndexChanged; both places must change
        ' together, or the tense buttons will build different forms depending on how the verb was
        ' chosen.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "su"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
