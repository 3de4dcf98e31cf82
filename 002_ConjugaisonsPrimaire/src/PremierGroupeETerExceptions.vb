' Conjugates -eter verbs whose stem takes a grave accent, using a Windows Forms form. An
' infinitive enters either through the Verbes list or, when the form is activated, through
' AconjuguerG1. Each path strips the last four letters to get the stem, builds the past
' participle, and records the first letter in shared state. Each tense button then writes a
' six-row (or three-row) table into Conjugaison. Simple tenses glue padded endings to the stem and
' colour them red. Compound tenses pair a conjugated form of avoir with the participle, so a verb
' must be loaded before any button gives a meaningful table.
Option Explicit On

Public Class PremierGroupeETerExceptions

    '   ETer

    Dim premiereL As String
    ''' <summary>
    ''' Holds the AconjuguerG1 value last copied into the form, so reactivating the form does not
    ''' overwrite a verb picked from Verbes in the meantime.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad each pronoun so the stems line up in columns. Index 6 is the elided form, used only
    ''' in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim index As Integer
        ' Every ending is padded to exactly five characters because the colouring loop below
        ' selects a fixed five characters before each line break.
        Dim suffixe() As String = {"ète  ", "ètes ", "ète  ", "etons", "etez ", "ètent"}
        Dim listeConjugations As String = ""
        For index = 0 To 5
            ' The case-sensitive test against lowercase a, e, i, o, u, é and h swaps "je" for "j'"
            ' on the first row only. A capitalised initial keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0 Then
                listeConjugations = listeConjugations & pronom(6) & vbTab & radical.Text & suffixe(index) & vbCrLf
            Else
                listeConjugations = listeConjugations & pronom(index) & vbTab & radical.Text & suffixe(index) & vbCrLf
            End If
        Next

        Conjugaison.Text = listeConjugations

        ' colorier en rouge les terminaisons
        index = 1
        While (index <> 0)
            ' Each pass finds the next line feed after the previous one. Searching from position 2
            ' is harmless, since the first character is never a line break. A return of 0 ends the
            ' loop.
            index = InStr(index + 1, Conjugaison.Text, Chr(10))
            If index = 0 Then
                Exit While
            End If
            ' InStr is 1-based and Select is 0-based, so start index-6 with length 5 covers the
            ' five characters just before the line feed, which is the padded ending. This holds
            ' only if the box keeps a single line-feed character per break.
            Conjugaison.Select((index - 6), 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim index As Integer
        ' Padded to seven characters to match the Select(index - 8, 7) below. Unlike the present
        ' tense, the stem keeps a plain e here.
        Dim suffixes() As String = {"etais  ", "etais  ", "etait  ", "etions ", "etiez  ", "etaient"}
        Dim listeConjugations As String = ""



        For index = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0 Then
                listeConjugations = listeConjugations & pronom(6) & vbTab & radical.Text & suffixes(index) & vbCrLf
            Else
                listeConjugations = listeConjugations & pronom(index) & vbTab & radical.Text & suffixes(index) & vbCrLf
            End If
        Next

        Conjugaison.Text = listeConjugations

        ' colorier en rouge les terminaisons
        index = 1
        While (index <> 0)
            index = InStr(index + 1, Conjugaison.Text, Chr(10))
            If index = 0 Then
                Exit While
            End If
            ' Same offset arithmetic as the present tense, widened to the seven-character endings:
            ' start index-8, length 7.
            Conjugaison.Select((index - 8), 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim index As Integer
        Dim suffixes() As String = {"èterai ", "èteras ", "ètera  ", "èterons", "èterez ", "èteront"}
        Dim listeConjugations As String = ""

        For index = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0 Then
                listeConjugations = listeConjugations & pronom(6) & vbTab & radical.Text & suffixes(index) & vbCrLf
            Else
                listeConjugations = listeConjugations & pronom(index) & vbTab & radical.Text & suffixes(index) & vbCrLf
            End If
        Next

        Conjugaison.Text = listeConjugations

        ' colorier en rouge les terminaisons
        index = 1
        While (index <> 0)
            index = InStr(index + 1, Conjugaison.Text, Chr(10))
            If index = 0 Then
                Exit While
            End If
            Conjugaison.Select((index - 8), 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim index As Integer
        ' Imperative rows have no pronoun and cover only the tu, nous and vous forms. That is why
        ' the loop stops at 2 and the endings are five wide.
        Dim suffixes() As String = {"ète  ", "etons", "etez "}
        Dim listeConjugations As String = ""

        For index = 0 To 2
            listeConjugations = listeConjugations & radical.Text & suffixes(index) & vbCrLf
        Next

        Conjugaison.Text = listeConjugations

        ' colorier en rouge les terminaisons
        index = 1
        While (index <> 0)
            index = InStr(index + 1, Conjugaison.Text, Chr(10))
            If index = 0 Then
                Exit While
            End If
            Conjugaison.Select((index - 6), 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim index As Integer
        ' Seven-character padding again matches the Select(index - 8, 7) used for colouring.
        Dim suffixes() As String = {"etai   ", "etas   ", "eta    ", "etâmes ", "etâtes ", "etèrent"}
        Dim listeConjugations As String = ""

        For index = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0 Then
                listeConjugations = listeConjugations & pronom(6) & vbTab & radical.Text & suffixes(index) & vbCrLf
            Else
                listeConjugations = listeConjugations & pronom(index) & vbTab & radical.Text & suffixes(index) & vbCrLf
            End If
        Next

        Conjugaison.Text = listeConjugations

        ' colorier en rouge les terminaisons
        index = 1
        While (index <> 0)
            index = InStr(index + 1, Conjugaison.Text, Chr(10))
            If index = 0 Then
                Exit While
            End If
            Conjugaison.Select((index - 8), 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim suffixe() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Every row here starts with a form of avoir. The first pronoun is therefore always
        ' elided, and no premiereL test is needed.
        Dim pronomL() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim listeConjugations As String = ""
        Dim index As Integer

        For index = 0 To 5
            ' The auxiliary comes before the shared participle, and no red colouring is applied to
            ' compound tenses.
            listeConjugations = listeConjugations & pronomL(index) & vbTab & suffixe(index) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = listeConjugations
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same row layout as the passé composé, with the auxiliary in the imperfect.
        Dim suffixe() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomL() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim listeConjugations As String = ""
        Dim index As Integer

        For index = 0 To 5
            listeConjugations = listeConjugations & pronomL(index) & vbTab & suffixe(index) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = listeConjugations
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Auxiliary in the passé simple, laid out like the other compound tenses.
        Dim suffixe() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomL() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim listeConjugations As String = ""
        Dim index As Integer

        For index = 0 To 5
            listeConjugations = listeConjugations & pronomL(index) & vbTab & suffixe(index) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = listeConjugations
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Auxiliary in the future, laid out like the other compound tenses.
        Dim suffixe() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomL() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim listeConjugations As String = ""
        Dim index As Integer

        For index = 0 To 5
            listeConjugations = listeConjugations & pronomL(index) & vbTab & suffixe(index) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = listeConjugations
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' retire les quatre dernières lettres pour avoir le radical 
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        ' Worked example: "acheter" has length 7, so Substring(0, 3) gives "ach". The present then
        ' shows "achète" and the participle "acheté". An infinitive shorter than four characters
        ' makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "eté"
        ' Stored for the elision test in the tense handlers. It is read only when a button is
        ' clicked, so changing verbs does not refresh a table already shown.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs every time the form is activated. It puts AconjuguerG1 back only when it has
    ''' changed since it was last applied, so a verb chosen in Verbes is kept.
    ''' </summary>
    Private Sub PremierGroupeETerExceptions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Leaving early when nothing has changed keeps the stem, participle and first letter from
        ' the last Verbes selection.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1
        ' Repeats the stem, participle and first-letter derivation from
        ' Verbes_SelectedIndexChanged. The two must stay in step, and this copy does not trim
        ' spaces first.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "eté"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
