Public Class PremierGroupeEter
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' The tabs line up the verb column. Index 6 is the elided "j'" form, used only in place of
    ''' index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    'Conjugaison au présent
    Private Sub present_Click(sender As System.Object, e As System.EventArgs) Handles present.Click
        Dim k As Integer
        ' Each ending is padded with spaces to the same width so the fixed-width colouring below
        ' lands on it. Stem "jet" + "te" gives "jette", while "ons" keeps one t: "jetons".
        Dim terminaison() As String = {"te  ", "tes ", "te  ", "ons ", "ez  ", "tent"}
        Dim texte As String = ""

        For k = 0 To 5
            ' The first person switches to the elided pronoun when the verb's first letter is one
            ' of those listed. The comparison is case-sensitive.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else
                texte = texte & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
        Next

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte

        ' Element(Position du caractère de départ,Nombre de caractères) RichTextBox.Select()

        Dim j As Integer = 1

        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf) ' Localisation d'un caractère dans une chaîne
            If j = 0 Then Exit Do 'Sortir de la boucle
            ' InStr returns the 1-based position of each line feed. The selection is the four
            ' characters just before it, which is the width of every entry in terminaison. For
            ' example, "tes " is four characters.
            Conjugaison.Select(j - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    'Conjugaison à l'imparfait
    Private Sub imparfait_Click(sender As System.Object, e As System.EventArgs) Handles imparfait.Click
        Dim k As Integer
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim texte As String = ""

        For k = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else
                texte = texte & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
        Next

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte

        ' Element(Position du caractère de départ,Nombre de caractères) RichTextBox.Select()

        Dim j As Integer = 1

        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            ' Five characters, matching the padded width of every imparfait ending.
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    'Conjugaison au futur
    Private Sub futur_Click(sender As System.Object, e As System.EventArgs) Handles futur.Click
        Dim k As Integer
        ' Every futur ending doubles the t, so "jet" + "terai" gives "jetterai". All entries are
        ' six characters wide for the colouring.
        Dim terminaison() As String = {"terai ", "teras ", "tera  ", "terons", "terez ", "teront"}
        Dim texte As String = ""

        For k = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else
                texte = texte & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
        Next

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte

        ' Element(Position du caractère de départ,Nombre de caractères) RichTextBox.Select()

        Dim j As Integer = 1

        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            ' Six characters, matching the padded futur endings.
            Conjugaison.Select(j - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    'Conjugaison à l'impératif
    Private Sub imperatif_Click(sender As System.Object, e As System.EventArgs) Handles imperatif.Click
        Dim k As Integer
        Dim terminaison() As String = {"te ", "ons", "ez "}
        Dim texte As String = ""

        ' The imperative has only three persons (tu, nous, vous) and no pronoun column.
        For k = 0 To 2
            texte = texte & radical.Text & terminaison(k) & vbCrLf
        Next

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte

        ' Element(Position du caractère de départ,Nombre de caractères) RichTextBox.Select()

        Dim j As Integer = 1

        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            ' Three characters, matching the padded imperatif endings.
            Conjugaison.Select(j - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    'Passé simple
    Private Sub PasseSimple_Click(sender As System.Object, e As System.EventArgs) Handles PasseSimple.Click
        Dim k As Integer
        ' Endings are padded to five characters to match the selection width used below.
        Dim terminaison() As String = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        Dim texte As String = ""

        For k = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else
                texte = texte & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
        Next

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte

        ' Element(Position du caractère de départ,Nombre de caractères) RichTextBox.Select()

        Dim j As Integer = 1

        Do While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    'Passé composé
    Private Sub PasseCompose_Click(sender As System.Object, e As System.EventArgs) Handles PasseCompose.Click
        Dim k As Integer
        Dim avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the class field. Index 0 is always "j'" because every form of the
        ' auxiliary avoir begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        k = 0
        Do While k <= 5
            ' Compound tenses are auxiliary plus participle, and no part of them is coloured.
            texte = texte & pronom(k) & vbTab & avoir(k) & participe.Text & vbCrLf
            k = k + 1
        Loop

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte
    End Sub

    'Plus que parfait
    Private Sub PlusParfait_Click(sender As System.Object, e As System.EventArgs) Handles PlusParfait.Click
        Dim k As Integer
        Dim avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        k = 0
        Do While k <= 5
            texte = texte & pronom(k) & vbTab & avoir(k) & participe.Text & vbCrLf
            k = k + 1
        Loop

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte
    End Sub

    'Passé antérieur
    Private Sub PasseAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles PasseAnterieur.Click
        Dim k As Integer
        Dim avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        k = 0
        Do While k <= 5
            texte = texte & pronom(k) & vbTab & avoir(k) & participe.Text & vbCrLf
            k = k + 1
        Loop

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte
    End Sub

    'Futur antérieur
    Private Sub FuturAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles FuturAnterieur.Click
        Dim k As Integer
        Dim avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        k = 0
        Do While k <= 5
            texte = texte & pronom(k) & vbTab & avoir(k) & participe.Text & vbCrLf
            k = k + 1
        Loop

        'Ajout du texte à la boîte de texte
        Conjugaison.Text = texte
    End Sub

    'Sélection d'un verbe dans la combo box
    Private Sub Verbes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Some list items carry trailing spaces. Without the trim, "cacheter   " would keep them,
        ' and the two-character cut below would remove spaces instead of "er".
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)

        ' Dropping the last two characters removes "er", so "jeter" gives "jet".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)

        ' "jet" gives the participle "jeté".
        participe.Text = radical.Text & "é"

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus. The verb from
    ''' ModulePremierGroupe.AconjuguerG1 replaces a verb picked in Verbes only when it has changed
    ''' since it was last applied.
    ''' </summary>
    Private Sub PremierGroupeEter_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If ModulePremierGroupe.AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModulePremierGroupe.AconjuguerG1
        infinitif.Text = ModulePremierGroupe.AconjuguerG1
        'Stocker le radical
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)

        'Stocker le participe passe
        participe.Text = radical.Text & "é"

        'Stocker la première lettre du verbe
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
