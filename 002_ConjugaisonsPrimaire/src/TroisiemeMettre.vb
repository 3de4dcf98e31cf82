Public Class TroisiemeMettre

    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' The tabs after each pronoun line up the verb column. Index 6 is never used on its own, only
    ''' in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim t, position As Integer
        Dim texte As String
        ' Each ending is padded to 6 characters, the longest form, so one fixed offset finds it on
        ' every line. A different width here needs the Select offset changed too.
        Dim terminaison() As String = {"ets   ", "ets   ", "et    ", "ettons", "ettez ", "ettent"}
        texte = ""     'texte est le contenu de Conjugaison
        t = 0
        Do 'Cette boucle sert à augmenter le contenu de Conjugaison
            ' Index 6 holds the elided "j'". It replaces "je" only on the first line, and only
            ' when the verb starts with one of these vowels.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And t = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(t) & vbCrLf
            Else
                texte = texte & pronom(t) & vbTab & radical.Text & terminaison(t) & vbCrLf
            End If
            t = t + 1
        Loop Until t = 6

        ' Assigning Text replaces the whole content and clears any earlier colouring before the
        ' endings are painted again.
        Conjugaison.Text = texte
        position = 1
        Do
            'L'instruction suivante sert à trouver la position du prochain retour à ligne dans le texte de Conjugaison
            'La recherche commence à position+1 pour obtenir le prochain retour à ligne
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' RichTextBox keeps each vbCrLf as a single vbLf, so the vbLf found at 1-based
            ' position sits at 0-based position-1. The 6-character ending therefore starts at
            ' position-7. On the first line, "je" plus two tabs, a tab and "m" plus "ets   " puts vbLf
            ' at 1-based 14, and Select(7, 6) covers "ets   ".
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop Until position = 0
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim position, compt As Integer
        Dim texte As String
        Dim terminaison() As String = {"ettais  ", "ettais  ", "ettait  ", "ettions ", "ettiez  ", "ettaient"}
        texte = ""     'texte est le contenu de Conjugaison
        compt = 0
        Do 'Cette boucle sert à augmenter le contenu de Conjugaison
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compt = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(compt) & vbCrLf
            Else
                texte = texte & pronom(compt) & vbTab & radical.Text & terminaison(compt) & vbCrLf
            End If
            compt = compt + 1
        Loop Until compt = 6

        Conjugaison.Text = texte
        position = 1
        Do
            'L'instruction suivante sert à trouver la position du prochain retour à ligne dans l'expression donnée texte
            'La recherche commence à position+1 pour obtenir le prochain retour à ligne
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' Endings are padded to 8 characters ("ettaient"), so the selection starts 9 before
            ' the 1-based vbLf position.
            Conjugaison.Select(position - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop Until position = 0
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim position, compt As Integer
        Dim texte As String
        Dim terminaison() As String = {"ettrai ", "ettras ", "ettra  ", "ettrons", "ettrez ", "ettront"}
        texte = ""     'texte est le contenu de Conjugaison
        compt = 0
        Do 'Cette boucle sert à augmenter le contenu de Conjugaison
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compt = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(compt) & vbCrLf
            Else
                texte = texte & pronom(compt) & vbTab & radical.Text & terminaison(compt) & vbCrLf
            End If
            compt = compt + 1
        Loop Until compt = 6

        Conjugaison.Text = texte
        position = 1
        Do
            'L'instruction suivante sert à trouver la position du prochain retour à ligne dans l'expression donnée texte
            'La recherche commence à position+1 pour obtenir le prochain retour à ligne
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' Endings are padded to 7 characters ("ettrons"), so the selection starts 8 before the
            ' 1-based vbLf position.
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop Until position = 0
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim position, compt As Integer
        Dim texte As String
        Dim terminaison() As String = {"ets   ", "ettons", "ettez "}
        texte = ""     'texte est le contenu de Conjugaison
        compt = 0
        Do 'Cette boucle sert à augmenter le contenu de Conjugaison
            ' The imperative has no pronoun column, so each line is just stem plus ending.
            texte = texte & radical.Text & terminaison(compt) & vbCrLf
            compt = compt + 1
        Loop Until compt = 3

        Conjugaison.Text = texte
        position = 1
        Do
            'L'instruction suivante sert à trouver la position du prochain retour à ligne dans l'expression donnée texte
            'La recherche commence à position+1 pour obtenir le prochain retour à ligne
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop Until position = 0
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim position, compt As Integer
        Dim texte As String
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        texte = ""     'texte est le contenu de Conjugaison
        compt = 0
        Do 'Cette boucle sert à augmenter le contenu de Conjugaison
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compt = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(compt) & vbCrLf
            Else
                texte = texte & pronom(compt) & vbTab & radical.Text & terminaison(compt) & vbCrLf
            End If
            compt = compt + 1
        Loop Until compt = 6

        Conjugaison.Text = texte
        position = 1
        Do
            'L'instruction suivante sert à trouver la position du prochain retour à ligne dans l'expression donnée texte
            'La recherche commence à position+1 pour obtenir le prochain retour à ligne
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' Endings are padded to 5 characters ("irent"), so the selection starts 6 before the
            ' 1-based vbLf position. For example "prom" plus "is" gives "promis".
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop Until position = 0
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim aux() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field. Index 0 is always "j'" because every auxiliary form
        ' here starts with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compt As Integer
        Dim texte As String
        texte = ""
        compt = 0
        Do
            texte = texte & pronom(compt) & vbTab & aux(compt) & participe.Text & vbCrLf
            compt = compt + 1
        Loop While compt <= 5
        ' Compound tenses are written without any colouring.
        Conjugaison.Text = texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim aux() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compt As Integer
        Dim texte As String
        texte = ""
        compt = 0
        Do
            texte = texte & pronom(compt) & vbTab & aux(compt) & participe.Text & vbCrLf
            compt = compt + 1
        Loop While compt <= 5
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim aux() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compt As Integer
        Dim texte As String
        texte = ""
        compt = 0
        Do
            texte = texte & pronom(compt) & vbTab & aux(compt) & participe.Text & vbCrLf
            compt = compt + 1
        Loop While compt <= 5
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim aux() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compt As Integer
        Dim texte As String
        texte = ""
        compt = 0
        Do
            texte = texte & pronom(compt) & vbTab & aux(compt) & participe.Text & vbCrLf
            compt = compt + 1
        Loop While compt <= 5
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Strips the five letters of "ettre" to get the stem, e.g. "promettre" (9 characters)
        ' gives "prom". An infinitive shorter than five characters throws here.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        ' The past participle is the stem plus "is", e.g. "m" gives "mis".
        participe.Text = radical.Text & "is"
        ' Throws on an empty infinitive.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub


    ''' <summary>
    ''' Activated fires every time the form regains focus. The labels are reset from Aconjuguer only
    ''' when it has changed since it was last applied, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeMettre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        participe.Text = radical.Text & "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
