'Verbes du troisème groupe
Partial Public Class TroisiemeAbsoudre
    Private premiereL As String
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Index 6 is the elided form, used only for the first person singular; the tabs line up the
    ''' verb column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, _
                              "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer 'c'est une variable à deux usages
        ' Each ending is padded with spaces to 5 characters so one fixed Select length fits every
        ' person; changing an ending's length means changing the Select below.
        Dim terminaison() As String = {"us   ", "us   ", "ut   ", "lvons", "lvez ", "lvent"}
        Dim texte As String = "" 'c'est ici que se fait la conjugaison
        For i = 0 To 5
            ' Only the first person singular is elided, and only the infinitive's first letter is
            ' tested.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte 'la cible est un richtextbox
        Dim position As Integer = 1 'ici, on corrige l'affichage par couleurs
        ' Searching from position + 1 steps past the LF just found; the loop ends when InStr returns
        ' 0.
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf) 'recherche du caractère linefeed
            If position = 0 Then Exit While
            ' Text holds only LF between lines here, so an LF at 1-based position p puts the
            ' 5-character ending at 0-based p-6 to p-2; for example p = 20 gives Select(14, 5).
            Conjugaison.Select(position - 6, 5) 'la portion de texte
            Conjugaison.SelectionColor = Color.Red 'couleur de la racine
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        ' Endings are padded to 7 characters to match Select(position - 8, 7) below.
        Dim terminaison() As String = {"lvais  ", "lvais  ", "lvait  ", "lvions ", "lviez  ", "lvaient"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte 'la cible est un richtextbox
        Dim position As Integer = 1 'ici, on corrige l'affichage par couleurs
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf) 'recherche du caractère linefeed
            If position = 0 Then Exit While
            Conjugaison.Select(position - 8, 7) 'la portion de texte
            Conjugaison.SelectionColor = Color.Red 'couleur de la racine
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        ' Endings are padded to 6 characters to match Select(position - 7, 6) below.
        Dim terminaison() As String = {"udrai ", "udras ", "udra  ", "udrons", "udrez ", "udront"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte 'la cible est un richtextbox
        Dim position As Integer = 1 'ici, on corrige l'affichage par couleurs
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf) 'recherche du caractère linefeed
            If position = 0 Then Exit While
            Conjugaison.Select(position - 7, 6) 'la portion de texte
            Conjugaison.SelectionColor = Color.Red 'couleur de la racine
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        ' Only three persons (tu, nous, vous), printed without pronouns; the 5-character padding
        ' matches Select(position - 6, 5).
        Dim terminaison() As String = {"us   ", "lvons", "lvez "}
        Dim texte As String = ""
        For i = 0 To 2
            texte = texte & radical.Text & terminaison(i) & vbCrLf
        Next i
        Conjugaison.Text = texte
        Dim position As Integer = 1 'ici, on corrige l'affichage par couleurs
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf) 'recherche du caractère linefeed
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5) 'la portion de texte
            Conjugaison.SelectionColor = Color.Red 'couleur de la racine
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Conjugaison.Text = "N'existe pas pour ce verbe"
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local pronom hides the field and always elides "je", since every auxiliary here
        ' begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, _
                                  "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, _
                                  "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, _
                                  "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, _
                                  "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Dropping the last four letters "udre" gives the stem: "absoudre" gives "abso",
        ' "résoudre" gives "réso". An infinitive shorter than four characters throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4) 'contrôle du participe présent de tous les verbes
        ' The participle is stem plus "us": "abso" gives "absous".
        participe.Text = radical.Text & "us"
        premiereL = infinitif.Text.Substring(0, 1) 'pour l'élision
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus. The labels are reset from Aconjuguer only
    ''' when it has changed since it was last applied, so a verb picked in the list is kept.
    ''' </summary>
    Private Sub TroisiemeAbsoudre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4) 'contrôle du participe présent de tous les verbes
        participe.Text = radical.Text & "us"
        premiereL = infinitif.Text.Substring(0, 1) 'pour l'élision
    End Sub
End Class
