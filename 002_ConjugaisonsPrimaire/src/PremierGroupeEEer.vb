''' <summary>
''' Displays the conjugation of a first-group verb ending in -er, handling stems whose é or e
''' changes to è. Activated (when AconjuguerG1 has changed) and a pick in Verbes both derive the
''' infinitive, stem, past participle and the altered stems radi1 and radi2, and store them in the
''' form's fields and labels. Each tense button then builds its table from those fields and its own
''' ending array, and writes it to Conjugaison; simple tenses also color each ending red. The
''' buttons read the fields without checking them, so a verb must be loaded first. A trailing * on
''' the loaded verb makes the compound tenses use être with agreement instead of avoir.
''' </summary>
Public Class PremierGroupeEEer
    ''' <summary>
    ''' Set in Activated and when a verb is picked in Verbes. True when the last e of the stem is its second-to-last letter.
    ''' </summary>
    Dim peser As Boolean  'boolean diphtongue réduite avec é accentué
    ''' <summary>
    ''' radi1 is the stem for rows whose stem takes è (present singular and ils, imperative tu, and
    ''' futur when peser is set); radi2 is the stem with its second-to-last e turned into è. Both
    ''' equal radical when no rule applies.
    ''' </summary>
    Dim radi1, radi2 As String ' diphtongues
    ''' <summary>
    ''' premiereL is the infinitive's first letter and decides elision to j'; derniereL is the last
    ''' character of AconjuguerG1, and "*" selects être in the compound tenses.
    ''' </summary>
    Dim premiereL, derniereL As String  ' lettre variables
    ''' <summary>
    ''' Holds the AconjuguerG1 value last loaded, so Activated reloads only when that value changes.
    ''' </summary>
    Dim dernierAconjuguer As String ' dernier verbe chargé depuis AconjuguerG1
    ''' <summary>
    ''' Indices 0 to 5 follow person order, with tabs padding each pronoun to one column width;
    ''' index 6 is the elided form, used only in row 0 for verbs starting with a vowel or é.
    ''' </summary>
    Dim pronom() As String = {"je " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9), "j' " & Chr(9) & Chr(9)}  'pronoms

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim text As String
        Dim terminai(5) As String 'terminaisons
        ' Each ending is padded to exactly 3 characters, so the coloring loop below can select a
        ' fixed width before every line end.
        terminai(0) = "e  " : terminai(1) = "es " : terminai(2) = "e  " : terminai(3) = "ons" : terminai(4) = "ez " : terminai(5) = "ent" 'tableau de terminaisons
        text = ""
        For i = 0 To 2 'Temps simples
            ' Elision applies only to row 0. For example, "aimer" gives pronom(6), tab, "aim", "e
            ' ", which reads j' aime; h is not in the list, so it keeps je.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                text = text & pronom(6) & Chr(9) & radi1 & terminai(i) & vbCrLf 'pronoms j'
            Else
                text = text & pronom(i) & Chr(9) & radi1 & terminai(i) & vbCrLf 'affichage du texte
            End If
        Next
        ' nous and vous keep the plain radical, while ils uses radi1. For "céder" this gives cède,
        ' cèdes, cède, cédons, cédez, cèdent.
        For i = 3 To 5
            If i = 5 Then
                text = text & pronom(i) & Chr(9) & radi1 & terminai(i) & vbCrLf
            Else
                text = text & pronom(i) & Chr(9) & radical.Text & terminai(i) & vbCrLf 'affichage du texte
            End If
        Next
        Conjugaison.Text = text
        ' Walks every line feed in the displayed text; starting at 1 makes the first search begin
        ' at position 2, and the loop ends when InStr returns 0.
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' InStr gives a 1-based position, so i - 4 is the 0-based start of the 3 characters
            ' just before the line feed. This arithmetic holds only if the control's text
            ' separates lines with a lone line feed.
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim text As String
        Dim terminai(5) As String 'terminaisons
        ' Endings are padded to 5 characters to match the Select(i - 6, 5) width used below.
        terminai(0) = "ais  " : terminai(1) = "ais  " : terminai(2) = "ait  " : terminai(3) = "ions " : terminai(4) = "iez  " : terminai(5) = "aient" 'tableau de terminaisons
        text = ""
        ' The imparfait uses the plain radical in every row; only the elision check changes the
        ' pronoun.
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                text = text & pronom(6) & Chr(9) & radical.Text & terminai(i) & vbCrLf
            Else
                text = text & pronom(i) & Chr(9) & radical.Text & terminai(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = text 'affichage du texte
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim text As String
        Dim terminai(5) As String 'terminaisons
        terminai(0) = "erai " : terminai(1) = "eras " : terminai(2) = "era  " : terminai(3) = "erons" : terminai(4) = "erez " : terminai(5) = "eront" 'tableau de terminaisons
        text = ""
        For i = 0 To 5 'Temps simples
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' When peser is set, radi1 already equals radi2, so "peser" gives pèserai.
                ' Otherwise the plain radical is used even if radi1 holds an è, so "céder" gives
                ' céderai.
                If peser Then
                    text = text & pronom(6) & Chr(9) & radi1 & terminai(i) & vbCrLf
                Else
                    text = text & pronom(6) & Chr(9) & radical.Text & terminai(i) & vbCrLf 'pronoms j
                End If
            Else
                If peser Then
                    text = text & pronom(i) & Chr(9) & radi1 & terminai(i) & vbCrLf
                Else
                    text = text & pronom(i) & Chr(9) & radical.Text & terminai(i) & vbCrLf
                End If
            End If
        Next
        Conjugaison.Text = text 'affichage du texte
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' The imperative has three rows and no pronouns, so there is no elision check. Only the tu row
    ''' uses radi1, for example "cède", "cédons", "cédez".
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim text As String
        Dim terminai(2) As String 'terminaisons
        terminai(0) = "e  " : terminai(1) = "ons" : terminai(2) = "ez " 'tableau de terminaisons
        text = ""
        For i = 0 To 2
            If i = 0 Then
                text = text & radi1 & terminai(i) & vbCrLf
            Else
                text = text & radical.Text & terminai(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = text
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim text As String
        Dim terminai(5) As String 'terminaisons
        ' Endings are padded to 5 characters, the widest being "èrent", so the fixed-width
        ' selection below colors exactly the ending.
        terminai(0) = "ai   " : terminai(1) = "as   " : terminai(2) = "a    " : terminai(3) = "âmes " : terminai(4) = "âtes " : terminai(5) = "èrent" 'tableau de terminaisons
        text = ""
        For i = 0 To 5 'Temps simples
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                text = text & pronom(6) & Chr(9) & radical.Text & terminai(i) & vbCrLf 'pronoms j
            Else
                text = text & pronom(i) & Chr(9) & radical.Text & terminai(i) & vbCrLf 'affichage du texte
            End If
        Next
        Conjugaison.Text = text
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    ''' <summary>
    ''' Compound tenses use one of two branches: six avoir rows with an unchanged participle, or
    ''' eight être rows that split il/on from elle and ils from elles so the participle can agree.
    ''' No coloring is applied.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim AuxV() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pronomUV() As String = {"je " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, on " & Chr(9), "elle " & Chr(9) & Chr(9), "nous " & Chr(9), "vous " & Chr(9), "ils " & Chr(9) & Chr(9), "elles " & Chr(9)}
        Dim AuxL() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronomL() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim text As String
        text = ""
        ' derniereL is set only in Activated, so a verb picked in Verbes keeps the auxiliary
        ' chosen for the last AconjuguerG1.
        If derniereL <> "*" Then
            For i As Integer = 0 To 5 'temps composés du verbe être ou avoir conjugué
                text = text & pronomL(i) & Chr(9) & AuxL(i) & participe.Text & vbCrLf
            Next
        Else
            For i As Integer = 0 To 2
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & vbCrLf
            Next
            ' Agreement is added by suffix: elle takes "e", nous/vous/ils take "s", and elles
            ' takes "es". For "tomber*" this gives elle est tombée, nous sommes tombés, elles sont
            ' tombées.
            text = text & pronomUV(3) & Chr(9) & AuxV(3) & participe.Text & "e" & vbCrLf
            For i As Integer = 4 To 6
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & "s" & vbCrLf
            Next
            text = text & pronomUV(7) & Chr(9) & AuxV(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = text 'affichage du texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim AuxV() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        ' Unlike the other être tables, row 0 uses "j' " here, because étais begins with a vowel.
        Dim pronomUV() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, on " & Chr(9), "elle " & Chr(9) & Chr(9), "nous " & Chr(9), "vous " & Chr(9), "ils " & Chr(9) & Chr(9), "elles " & Chr(9)}
        Dim AuxL() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomL() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim text As String
        text = ""
        If derniereL <> "*" Then
            For i As Integer = 0 To 5 'temps composés du verbe être ou avoir conjugué
                text = text & pronomL(i) & Chr(9) & AuxL(i) & participe.Text & vbCrLf
            Next
        Else
            For i As Integer = 0 To 2
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & vbCrLf
            Next
            text = text & pronomUV(3) & Chr(9) & AuxV(3) & participe.Text & "e" & vbCrLf
            For i As Integer = 4 To 6
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & "s" & vbCrLf
            Next
            text = text & pronomUV(7) & Chr(9) & AuxV(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = text 'affichage du texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same two-branch layout as PasseCompose, using passé simple forms of être and avoir as
        ' the auxiliaries.
        Dim AuxV() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pronomUV() As String = {"je " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, on " & Chr(9), "elle " & Chr(9) & Chr(9), "nous " & Chr(9), "vous " & Chr(9), "ils " & Chr(9) & Chr(9), "elles " & Chr(9)}
        Dim AuxL() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomL() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim text As String
        text = ""
        If derniereL <> "*" Then
            For i As Integer = 0 To 5 'temps composés du verbe être ou avoir conjugué
                text = text & pronomL(i) & Chr(9) & AuxL(i) & participe.Text & vbCrLf
            Next
        Else
            For i As Integer = 0 To 2
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & vbCrLf
            Next
            text = text & pronomUV(3) & Chr(9) & AuxV(3) & participe.Text & "e" & vbCrLf
            For i As Integer = 4 To 6
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & "s" & vbCrLf
            Next
            text = text & pronomUV(7) & Chr(9) & AuxV(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = text 'affichage du texte
    End Sub

    ''' <summary>
    ''' Same two-branch layout as PasseCompose, using futur forms of être and avoir as the
    ''' auxiliaries.
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim AuxV() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronomUV() As String = {"je " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, on " & Chr(9), "elle " & Chr(9) & Chr(9), "nous " & Chr(9), "vous " & Chr(9), "ils " & Chr(9) & Chr(9), "elles " & Chr(9)}
        Dim AuxL() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomL() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)}
        Dim text As String
        text = ""
        If derniereL <> "*" Then
            For i As Integer = 0 To 5 'temps composés du verbe être ou avoir conjugué
                text = text & pronomL(i) & Chr(9) & AuxL(i) & participe.Text & vbCrLf
            Next
        Else
            For i As Integer = 0 To 2
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & vbCrLf
            Next
            text = text & pronomUV(3) & Chr(9) & AuxV(3) & participe.Text & "e" & vbCrLf
            For i As Integer = 4 To 6
                text = text & pronomUV(i) & Chr(9) & AuxV(i) & participe.Text & "s" & vbCrLf
            Next
            text = text & pronomUV(7) & Chr(9) & AuxV(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = text 'affichage du texte
    End Sub

    ''' <summary>
    ''' Activated runs each time the form regains focus. The labels are reloaded from AconjuguerG1
    ''' only when that verb has changed, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub PremierGroupeN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim chaine, sauv As String
        ' Leaving early keeps whatever the labels and fields currently hold, including a verb
        ' chosen in Verbes.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        chaine = AconjuguerG1 'verbe à conjuguer
        ' AconjuguerG1 must be non-empty, because Substring with a negative start throws.
        derniereL = chaine.Substring(Len(chaine) - 1, 1) 'dernière lettre
        If derniereL = "*" Then 'si dernière lettre est * on passe en conjugué au singulier par défaut
            infinitif.Text = chaine.Substring(0, Len(AconjuguerG1) - 1)
        Else
            infinitif.Text = chaine 'affichage de l'infinitif
        End If
        ' Drops the final two letters, the "er", so the infinitive needs at least 2 characters;
        ' for example "peser" gives "pes" and participle "pesé".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) 'affichage du radical
        participe.Text = radical.Text & "é" 'affichage du participe passé
        premiereL = infinitif.Text.Substring(0, 1) ' récupération de la première lettre
        Dim i As Integer = radical.Text.LastIndexOf("é") ' position du é dans le radical
        sauv = radical.Text.Substring(radical.Text.Length - 1)
        ' The last é of the stem becomes è when it is the second-to-last letter, or the
        ' third-to-last letter while the stem does not end in "i". For example, "céd" (é at 1,
        ' length 3) gives "cèd", and "célébr" (é at 3, length 6, ends in r) gives "célèbr"; "cré"
        ' matches neither test and stays "cré".
        If i >= 0 And (i = radical.Text.Length - 2 Or (i = radical.Text.Length - 3 And sauv <> "i")) Then
            radi1 = radical.Text.Substring(0, i) & "è" & radical.Text.Substring(i + 1) 'é accentué
        Else
            radi1 = radical.Text
        End If
        i = radical.Text.LastIndexOf("e") ' position du e dans le radical
        ' LastIndexOf returns -1 when there is no e, so for stems of 2 or more letters this
        ' matches only a real e in second-to-last place. For example, "pes" gives radi2 "pès".
        If i = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, i) & "è" & radical.Text.Substring(i + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If
        ' The e rule overrides the é rule, so radi1 takes the è stem as well.
        If peser = True Then radi1 = radi2
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        Dim pos As Integer
        Dim sauv As String
        ' Removes the spaces padding the list item before the stem is cut from it.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(Chr(32))
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) 'affichage du radical
        participe.Text = radical.Text & "é" 'affichage du participe passé
        ' peser and radi2 are recomputed below with the same rules as in Activated.
        premiereL = infinitif.Text.Substring(0, 1) ' récupération de la première lettre
        pos = radical.Text.LastIndexOf("é") ' position du é dans le radical
        sauv = radical.Text.Substring(radical.Text.Length - 1)
        ' Same é-to-è rule as in Activated. This handler leaves derniereL and dernierAconjuguer
        ' unchanged.
        If pos >= 0 And (pos = radical.Text.Length - 2 Or (pos = radical.Text.Length - 3 And sauv <> "i")) Then
            radi1 = radical.Text.Substring(0, pos) & "è" & radical.Text.Substring(pos + 1) 'é accentué
        Else
            radi1 = radical.Text
        End If
        pos = radical.Text.LastIndexOf("e") ' position du e dans le radical
        ' Same e rule as in Activated; for example, "lever" gives radical "lev", so radi1 and
        ' radi2 become "lèv" and peser is set.
        If pos = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, pos) & "è" & radical.Text.Substring(pos + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If
        If peser = True Then radi1 = radi2
    End Sub
End Class
