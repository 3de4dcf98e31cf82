''' <summary>
''' Builds French conjugation tables for regular -er verbs in a form and shows one tense in the
''' Conjugaison box each time its button is clicked. Loading a verb, on activation or from the
''' Verbes list, sets the shared stem fields: radical, participe, premiereL, radi1, radi2, peser and
''' derniereL. Every tense handler reads these values as the last load left them. Simple tenses join
''' a pronoun, a stem and a fixed-width ending for each person, then colour the endings red.
''' Compound tenses choose être or avoir from derniereL and add the participle, with agreement
''' endings where être is used.
''' </summary>
Public Class PremierGroupeEer
    ''' <summary>
    ''' peser is set when the stem's second-to-last letter is a plain e. The future then uses radi1
    ''' for every person.
    ''' </summary>
    Dim peser As Boolean
    ''' <summary>
    ''' radi1 is the stem for je, tu, il, ils and the tu imperative, and radi2 is the radical with e
    ''' changed to è. premiereL is the infinitive's first letter, and derniereL is the last
    ''' character of the verb as received, which is * for être verbs.
    ''' </summary>
    Dim radi1, radi2, premiereL, derniereL As String
    ''' <summary>
    ''' Holds the last AconjuguerG1 value applied, so activation reloads the form only when that
    ''' value changes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronouns for the six persons, padded with tabs so the stems line up in one column. Index 6
    ''' holds the elided j', used instead of je before a, e, i, o, u, h or é.
    ''' </summary>
    Dim pronom() As String = {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9), "j' " + Chr(9) + Chr(9)}
    ''' <summary>
    ''' In the present, je, tu, il and ils take radi1, which may carry è (je pèse, ils pèsent). Nous
    ''' and vous keep the plain radical (nous pesons). Endings are padded to three characters so the
    ''' colouring loop can select a fixed width.
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i, position As Integer
        Dim fin() As String = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}
        Dim conj As String
        conj = ""
        'les trois premieres personnes
        'si le participe commence par a,e,i,o,u,h,é on doit mettre un j' au lieu de je
        For i = 0 To 2
            ' The j' test applies only when i = 0 and compares exact lowercase letters, so aimer
            ' gives j' aime but tu aimes.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "h" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj += pronom(6) + Chr(9) + radi1 + fin(i) + vbCrLf

            Else
                conj += pronom(i) + Chr(9) + radi1 + fin(i) + vbCrLf
            End If
        Next
        'suite des personnes
        For i = 3 To 5
            ' Only i = 3 and 4 fall through to radical.Text; ils takes the changed stem like the
            ' singular persons.
            If i = 5 Then
                conj += pronom(i) + Chr(9) + radi1 + fin(i) + vbCrLf
            Else
                conj += pronom(i) + Chr(9) + radical.Text + fin(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        ' ont ajoute une couleur rouge à la terminaison
        position = 1
        ' Each search starts one past the last newline found. Conjugaison.Text keeps a single
        ' Chr(10) at each line end, so the three characters before it start at position - 4. For
        ' example, a newline at position 14 colours characters 10 to 12.
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    ''' <summary>
    ''' The imparfait uses the plain radical for all six persons, so no è appears (je pesais).
    ''' Endings are padded to five characters, the width of aient.
    ''' </summary>
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i, position As Integer
        Dim fin() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim conj As String
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "h" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj += pronom(6) + Chr(9) + radical.Text + fin(i) + vbCrLf
            Else
                conj += pronom(i) + Chr(9) + radical.Text + fin(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            ' InStr returns a 1-based position and Select takes a 0-based index, so the five
            ' characters before a newline at position p start at p - 6. For example, a newline at
            ' position 30 colours indices 24 to 28, which hold the padded ending.
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i, position As Integer
        ' Each ending begins with er, so radical plus ending rebuilds the infinitive plus the
        ' future suffix (chanter gives chanterai).
        Dim fin() As String = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}
        Dim conj As String
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "h" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' When peser is set, every person, nous and vous included, takes radi1 with its è
                ' (je pèserai, nous pèserons). Otherwise the plain radical is used, so an é stem
                ' stays unchanged here (je céderai).
                If peser Then
                    conj += pronom(6) + Chr(9) + radi1 + fin(i) + vbCrLf
                Else
                    conj += pronom(6) + Chr(9) + radical.Text + fin(i) + vbCrLf
                End If
            Else
                If peser Then
                    conj += pronom(i) + Chr(9) + radi1 + fin(i) + vbCrLf
                Else

                    conj += pronom(i) + Chr(9) + radical.Text + fin(i) + vbCrLf
                End If
            End If
        Next
        Conjugaison.Text = conj
        position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i, position As Integer
        ' The imperative lists only the tu, nous and vous forms, without pronouns. The tu form
        ' takes radi1 (pèse, cède) and the other two take the plain radical. Colouring uses the
        ' same three-character width as the present.
        Dim fin As String() = {"e  ", "ons", "ez "}
        Dim conj As String
        conj = ""
        For i = 0 To 2
            If i = 0 Then
                conj += radi1 + fin(i) + vbCrLf
            Else
                conj += radical.Text + fin(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i, position As Integer
        ' The passé simple uses the plain radical throughout. Endings are padded to five
        ' characters, the width of èrent, for the colouring step.
        Dim fin() As String = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        'si le participe commence par a,e,i,o,u,h,é on doit mettre un j' au lieu de je
        Dim conj As String
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "h" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj += pronom(6) + Chr(9) + radical.Text + fin(i) + vbCrLf
            Else
                conj += pronom(i) + Chr(9) + radical.Text + fin(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, Chr(10))
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim i As Integer
        Dim conj As String
        ' fin1 and pfin1 give eight rows for être. They split il, on from elle and ils from elles
        ' so each row can get its own participle agreement. fin2 and pfin2 give the six avoir
        ' rows.
        Dim fin1() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pfin1() As String = {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, on " + Chr(9), "elle " + Chr(9) + Chr(9), "nous " + Chr(9), "vous " + Chr(9), "ils " + Chr(9) + Chr(9), "elles " + Chr(9)}
        Dim fin2() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' pfin2 starts with j' because the avoir form for je begins with a vowel (ai, avais, eus,
        ' aurai).
        Dim pfin2() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        conj = ""
        ' derniereL is set only by the Activated handler. A verb received there with a trailing *
        ' is conjugated with être, and any other with avoir. For example, arriver* yields elle est
        ' arrivée and elles sont arrivées.
        If derniereL <> "*" Then
            For i = 0 To 5
                conj += pfin2(i) + Chr(9) + fin2(i) + participe.Text + vbCrLf
            Next
        Else
            For i = 0 To 2
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + vbCrLf
            Next
            'la quatrieme personne
            conj += pfin1(3) + Chr(9) + fin1(3) + participe.Text + "e" + vbCrLf
            'les trois personnes suivantes
            For i = 4 To 6
                ' Nous, vous and ils take the masculine plural -s. Elle gets -e above and elles
                ' gets -es below.
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + "s" + vbCrLf
            Next
            'la derniere
            conj += pfin1(7) + Chr(9) + fin1(7) + participe.Text + "es" + vbCrLf
        End If
        ' Compound tenses are shown without colouring, so no selection loop follows.
        Conjugaison.Text = conj
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim i As Integer
        Dim conj As String
        ' The layout matches the passé composé, but here the first-person être row uses j' because
        ' étais begins with a vowel.
        Dim fin1() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        Dim pfin1() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, on " + Chr(9), "elle " + Chr(9) + Chr(9), "nous " + Chr(9), "vous " + Chr(9), "ils " + Chr(9) + Chr(9), "elles " + Chr(9)}
        Dim fin2() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pfin2() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        conj = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                conj += pfin2(i) + Chr(9) + fin2(i) + participe.Text + vbCrLf
            Next
        Else
            For i = 0 To 2
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + vbCrLf
            Next
            'la quatrieme personne
            conj += pfin1(3) + Chr(9) + fin1(3) + participe.Text + "e" + vbCrLf
            'les trois personnes suivantes
            For i = 4 To 6
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + "s" + vbCrLf
            Next
            'la derniere
            conj += pfin1(7) + Chr(9) + fin1(7) + participe.Text + "es" + vbCrLf
        End If
        Conjugaison.Text = conj

    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim i As Integer
        Dim conj As String
        ' The passé antérieur uses fus for être, where je keeps its full form, and eus for avoir.
        Dim fin1() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pfin1() As String = {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, on " + Chr(9), "elle " + Chr(9) + Chr(9), "nous " + Chr(9), "vous " + Chr(9), "ils " + Chr(9) + Chr(9), "elles " + Chr(9)}
        Dim fin2() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pfin2() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        conj = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                conj += pfin2(i) + Chr(9) + fin2(i) + participe.Text + vbCrLf
            Next
        Else
            For i = 0 To 2
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + vbCrLf
            Next
            'la quatrieme personne
            conj += pfin1(3) + Chr(9) + fin1(3) + participe.Text + "e" + vbCrLf
            'les trois personnes suivantes
            For i = 4 To 6
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + "s" + vbCrLf
            Next
            'la derniere
            conj += pfin1(7) + Chr(9) + fin1(7) + participe.Text + "es" + vbCrLf
        End If
        Conjugaison.Text = conj
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim i As Integer
        Dim conj As String
        ' The futur antérieur uses serai or aurai. Its agreement suffixes follow the same pattern
        ' as the other compound tenses.
        Dim fin1() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pfin1() As String = {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, on " + Chr(9), "elle " + Chr(9) + Chr(9), "nous " + Chr(9), "vous " + Chr(9), "ils " + Chr(9) + Chr(9), "elles " + Chr(9)}
        Dim fin2() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pfin2() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        conj = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                conj += pfin2(i) + Chr(9) + fin2(i) + participe.Text + vbCrLf
            Next
        Else
            For i = 0 To 2
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + vbCrLf
            Next
            'la quatrieme personne
            conj += pfin1(3) + Chr(9) + fin1(3) + participe.Text + "e" + vbCrLf
            'les trois personnes suivantes
            For i = 4 To 6
                conj += pfin1(i) + Chr(9) + fin1(i) + participe.Text + "s" + vbCrLf
            Next
            'la derniere
            conj += pfin1(7) + Chr(9) + fin1(7) + participe.Text + "es" + vbCrLf
        End If
        Conjugaison.Text = conj
    End Sub

    Private Sub PremierGroupeN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'le text du label infinitif vienty de la premiere forme cliquee dans l'autre fenettre
        Dim verbe As String
        ' AconjuguerG1 must have at least one character, and two once the * is removed, or the
        ' Substring calls below throw.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        verbe = AconjuguerG1
        ' This runs every time the window is activated. It resets the form to AconjuguerG1 only when
        ' it has changed since it was last applied, so a verb picked from the list is kept. A
        ' trailing "*" marks a verb conjugated with être and is removed from the shown infinitive.
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = verbe.Substring(0, Len(AconjuguerG1) - 1)
        Else
            infinitif.Text = verbe

        End If

        'rendre automatique le radical
        ' du nouveau on enleve les deux derieres lettres pour trouver le radical
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' The participle is the radical plus é, which matches regular -er verbs (chanter gives
        ' chanté).
        participe.Text = radical.Text + "é"
        'ordonnee des ordres de terminaison des différents temps
        premiereL = infinitif.Text.Substring(0, 1)
        Dim temps As Integer
        Dim fin As String
        ' radi1 gets è when the stem's last é is second to last, or third to last with the stem
        ' not ending in i. For example, céder gives radical céd and radi1 cèd, and célébrer gives
        ' célébr and célèbr.
        temps = radical.Text.LastIndexOf("é")
        fin = radical.Text.Substring(radical.Text.Length - 1)
        If temps >= 0 And (temps = radical.Text.Length - 2 Or (temps = radical.Text.Length - 3 And fin <> "i")) Then
            radi1 = radical.Text.Substring(0, temps) + "è" + radical.Text.Substring(temps + 1)
        Else
            radi1 = radical.Text

        End If
        'verifier si le radical ne contient pas la lettre "e" a l'avant derniere place
        temps = radical.Text.LastIndexOf("e")
        If temps = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, temps) + "è" + radical.Text.Substring(temps + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If
        ' When peser is set, radi2 replaces any radi1 produced by the é rule above.
        If peser Then
            radi1 = radi2
        End If

    End Sub

    ''' <summary>
    ''' Loads a verb picked from the Verbes list after trimming spaces from the item. Only the
    ''' e-to-è rule is applied here, and derniereL keeps its value from the last activation, which
    ''' still decides the auxiliary for compound tenses.
    ''' </summary>
    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        Dim temps As Integer
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        'rendre automatique le radical
        ' du nouveau on enleve les deux derieres lettres pour trouver le radical
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text + "é"
        'ordonnee des ordres de terminaison des différents temps
        premiereL = infinitif.Text.Substring(0, 1)

        'verifier si le radical ne contient pas la lettre "e" a l'avant derniere place
        temps = radical.Text.LastIndexOf("e")
        If temps = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, temps) + "è" + radical.Text.Substring(temps + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If
        If peser Then
            radi1 = radi2
        Else
            ' Without peser, radi1 is the unchanged radical, so an é stem such as céd keeps its é
            ' in the present and imperative.
            radi1 = radical.Text
        End If
    End Sub
End Class
