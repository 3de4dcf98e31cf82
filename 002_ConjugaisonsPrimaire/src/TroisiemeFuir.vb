Public Class TroisiemeFuir


    Private premiereL As String
    ''' <summary>
    ''' Index 6 is the elided "j'" form. The loops stop at 6, so it is reached only through the
    ''' elision branch. Tab counts differ so the verbs line up in one column.
    ''' </summary>
    Private pronom As String() = {("je " & Chr(9) & Chr(9)), ("tu " & Chr(9) & Chr(9)), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9), "j' " & Chr(9) & Chr(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to 4 characters so that the fixed offset from each line feed
        ' lands on it. A new ending must keep this width or the highlight will shift.
        Dim terminaison As String() = {"is  ", "is  ", "it  ", "yons", "yez ", "ient"}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            ' Only the first person elides, and only when the verb starts with one of these
            ' letters. The comparison is case-sensitive, so an uppercase first letter keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                lignes = lignes & pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                lignes = lignes & pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If

            i = i + 1

        Loop Until i = 6
        Conjugaison.Text = lignes

        Dim a As Integer = 1

        While a <> 0

            ' Each search starts just after the previous line feed, so every line is coloured
            ' once. The loop ends when InStr returns 0.
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'Récupère la première occurence avec le délimiteur et ajoute 1 à la position de a à 

            If a = 0 Then Exit While 'Si la valeur obtenue est égale à 0, arrête de lire la boucle, car aucune occurence n'a été trouvée

            ' InStr is 1-based but Select is 0-based, so the ending sits just before the line feed
            ' at a-5. Example: if the line feed is at position 20, "is  " fills positions 16 to
            ' 19, which is offset 15 = a-5. This assumes each line in Conjugaison.Text ends with a
            ' single line feed.
            Conjugaison.Select(a - 5, 4) 'En employant la valeur de a, sélectionne 4 caractères à partir de cette position
            'INFO:Chr(10) est lui aussi un caractère, c'est pourquoi le premier chiffre est "a - 5" et non "a - 4"

            Conjugaison.SelectionColor = Color.Red 'Marque les caractères sélectionnés avec la couleur rouge
        End While
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to 6 characters to match Select(a - 7, 6).
        Dim terminaison As String() = {"yais  ", "yais  ", "yait  ", "yions ", "yiez  ", "yaient"}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                lignes = lignes & pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                lignes = lignes & pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If

            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = lignes

        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'Récupère la première occurence avec le délimiteur et ajoute 1 à la position de a à 
            If a = 0 Then Exit While 'Si la valeur obtenue est égale à 0, arrête de lire la boucle, car aucune occurence n'a été trouvée
            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Color.Red 'Marque les caractères sélectionnés avec la couleur rouge
        End While
    End Sub
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Endings are padded to 5 characters to match Select(a - 6, 5).
        Dim terminaison As String() = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                lignes = lignes & pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                lignes = lignes & pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = lignes

        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim terminaison As String() = {"is  ", "yons", "yez "}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            ' The imperative has no pronoun column and only three persons: tu, nous, vous.
            lignes = lignes & radical.Text & terminaison(i) & vbCrLf
            i = i + 1
        Loop Until i = 3
        Conjugaison.Text = lignes

        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'Récupère la première occurence avec le délimiteur et ajoute 1 à la position de a à 
            If a = 0 Then Exit While 'Si la valeur obtenue est égale à 0, arrête de lire la boucle, car aucune occurence n'a été trouvée
            Conjugaison.Select(a - 5, 4) 'En employant la valeur de a, sélectionne 4 caractères à partir de cette position
            'INFO:Chr(10) est lui aussi un caractère, c'est pourquoi le premier chiffre est "a - 5" et non "a - 4"
            Conjugaison.SelectionColor = Color.Red 'Marque les caractères sélectionnés avec la couleur rouge
        End While
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Endings are padded to 5 characters to match Select(a - 6, 5) and are appended to the
        ' full stem, so "fu" gives "fuis".
        Dim terminaison As String() = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                lignes = lignes & pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                lignes = lignes & pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = lignes

        Dim a As Integer = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' This local pronom hides the field and holds the forms of avoir. pronom2 always starts
        ' with "j'" because the auxiliary begins with a vowel.
        Dim pronom As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronom2 As String() = {("j' " & Chr(9) & Chr(9)), ("tu " & Chr(9) & Chr(9)), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            lignes = lignes & pronom2(i) & Chr(9) & pronom(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = lignes
    End Sub
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim pronom As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom2 As String() = {("j' " & Chr(9) & Chr(9)), ("tu " & Chr(9) & Chr(9)), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            lignes = lignes & pronom2(i) & Chr(9) & pronom(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = lignes
    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim pronom As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom2 As String() = {("j' " & Chr(9) & Chr(9)), ("tu " & Chr(9) & Chr(9)), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            lignes = lignes & pronom2(i) & Chr(9) & pronom(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = lignes
    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim pronom As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom2 As String() = {("j' " & Chr(9) & Chr(9)), ("tu " & Chr(9) & Chr(9)), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim lignes As String = ""
        Dim i As Integer = 0
        Do
            lignes = lignes & pronom2(i) & Chr(9) & pronom(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = lignes
    End Sub

    Private Sub TroisiemeFuir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Drops the last two letters, so "fuir" gives "fu" and the participle becomes "fui".
        ' Substring throws if Aconjuguer has fewer than two characters.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "i"
        ' This needs a non-empty infinitive, and it must run before any button is used, otherwise
        ' premiereL is Nothing and "je" is always used.
        premiereL = infinitif.Text.Substring(0, 1) 'La première lettre du verbe (pratique pour connaître la bonne orthographe de la conjugaison.

    End Sub
End Class
