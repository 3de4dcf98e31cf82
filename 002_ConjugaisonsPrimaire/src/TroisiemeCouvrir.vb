''' <summary>
''' Windows form that conjugates French verbs built like couvrir by cutting the last three letters
''' off the infinitive and appending fixed ending tables. The infinitive comes either from the
''' Verbes list or from Aconjuguer when the window is activated. Both paths fill infinitif, radical
''' and participe and store the first letter in premiereL. Each tense button rebuilds the
''' Conjugaison box from the current radical or participe, so a verb must be loaded before any tense
''' is clicked. The simple tenses pad their endings to a fixed width and colour them red by
''' selecting a fixed span before each line break.
''' </summary>
Public Class TroisiemeCouvrir

    ''' <summary>
    ''' First letter of the infinitive, set when a verb is loaded and read by the simple tenses to
    ''' decide whether the first person becomes j'. The test matches only lowercase a, e, i, o, u
    ''' and é.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied on activation, kept so that returning to the window does not
    ''' overwrite a verb picked from the list.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Pronouns are padded with tabs to line up the verb column. Index 6, the elided j', replaces
    ''' index 0 before a vowel, so the first six entries must stay in person order.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
                     "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim compteur, rouge As Integer
        Dim phrase As String
        ' Endings are padded with spaces to four characters so the fixed four-character red
        ' selection below covers each one; radical couv gives couvre and couvrons.
        Dim terminaison() As String = {"re  ", "res ", "re  ", "rons", "rez ", "rent"}
        phrase = ""
        For compteur = 0 To 5
            ' Elision: for ouvrir, premiereL is o, so the first line reads j' ouvre instead of je
            ' ouvre.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                phrase = phrase & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If
        Next
        Conjugaison.Text = phrase
        rouge = 1
        While rouge <> 0
            ' InStr returns the 1-based position p of the next line feed after the previous one.
            ' The zero-based Select start p-5 with length 4 covers the four characters just before
            ' that line feed, which is the padded ending when the box reports each break as a lone
            ' line feed.
            rouge = InStr(rouge + 1, Conjugaison.Text, vbLf)
            ' Zero means no further line feed; every line, the last included, ends with vbCrLf, so
            ' all six endings are coloured before the scan stops.
            If rouge = 0 Then Exit While
            'toutes colorations pour rend plus visible colonnes
            Conjugaison.Select(rouge - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim compteur, rouge As Integer
        Dim phrase As String
        ' Six-character endings to match Select(rouge - 7, 6); couv gives couvrais and couvrions.
        Dim terminaison() As String = {"rais  ", "rais  ", "rait  ", "rions ", "riez  ", "raient"}
        phrase = ""
        For compteur = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                phrase = phrase & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If
        Next
        Conjugaison.Text = phrase
        rouge = 1
        While rouge <> 0
            rouge = InStr(rouge + 1, Conjugaison.Text, vbLf)
            If rouge = 0 Then Exit While
            'toutes colorations pour rend plus visible colonnes
            Conjugaison.Select(rouge - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim compteur, rouge As Integer
        Dim phrase As String
        ' Future endings put the ri of the infinitive back onto the radical: couv gives couvrirai
        ' and couvriront, each six characters wide.
        Dim terminaison() As String = {"rirai ", "riras ", "rira  ", "rirons", "rirez ", "riront"}
        phrase = ""
        For compteur = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                phrase = phrase & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If
        Next
        Conjugaison.Text = phrase
        rouge = 1
        While rouge <> 0
            rouge = InStr(rouge + 1, Conjugaison.Text, vbLf)
            If rouge = 0 Then Exit While
            'toutes colorations pour rend plus visible colonnes
            Conjugaison.Select(rouge - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim compteur, rouge As Integer
        ' The imperative has only the tu, nous and vous forms, written without pronouns, so the
        ' loop runs three times: couvre, couvrons, couvrez.
        Dim terminaison() As String = {"re  ", "rons", "rez "}
        Dim phrase As String = ""
        For compteur = 0 To 2
            phrase = phrase & radical.Text & terminaison(compteur) & vbCrLf
        Next

        Conjugaison.Text = phrase
        rouge = 1
        While rouge <> 0
            rouge = InStr(rouge + 1, Conjugaison.Text, vbLf)
            If rouge = 0 Then Exit While
            'toutes colorations pour rend plus visible colonnes
            Conjugaison.Select(rouge - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim compteur, rouge As Integer
        Dim verbeTronqué, phrase As String
        ' Passé simple endings are six wide like the imparfait: couv gives couvris, couvrîmes and
        ' couvrirent.
        Dim terminaison() As String = {"ris   ", "ris   ", "rit   ", "rîmes ", "rîtes ", "rirent"}
        verbeTronqué = radical.Text.Substring(0, Len(radical.Text) - 1)
        phrase = ""
        For compteur = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                phrase = phrase & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If
        Next
        Conjugaison.Text = phrase
        rouge = 1
        While rouge <> 0
            rouge = InStr(rouge + 1, Conjugaison.Text, vbLf)
            If rouge = 0 Then Exit While
            'toutes colorations pour rend plus visible colonnes
            Conjugaison.Select(rouge - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list shadows the field. Every auxiliary form of avoir starts with a vowel, so
        ' the first person is always j' and no vowel test is needed.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
                         "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compteur As Integer
        Dim phrase As String
        phrase = ""
        For compteur = 0 To 5
            ' The auxiliary goes before the participle, as in j' ai couvert; no colouring is
            ' applied to compound tenses.
            phrase = phrase & pronom(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, using the imparfait of avoir: j' avais couvert.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
                         "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compteur As Integer
        Dim phrase As String
        phrase = ""
        For compteur = 0 To 5
            phrase = phrase & pronom(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir as the auxiliary: j' eus couvert, nous eûmes couvert.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
                         "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compteur As Integer
        Dim phrase As String
        phrase = ""
        For compteur = 0 To 5
            phrase = phrase & pronom(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future of avoir as the auxiliary: j' aurai couvert.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
                         "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim compteur As Integer
        Dim phrase As String
        phrase = ""
        For compteur = 0 To 5
            phrase = phrase & pronom(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Expects an item to be selected, since ToString is called on SelectedItem.
        Me.infinitif.Text = Verbes.SelectedItem.ToString()
        ' Dropping the last three characters turns couvrir into couv and offrir into off. An
        ' infinitive shorter than three characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is the radical plus ert: couv gives couvert, off gives offert.
        participe.Text = radical.Text & "ert"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeCouvrir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the window regains focus, so the verb is reset to
        ' Aconjuguer only when that value differs from the one last applied here.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the update so later activations with the same value leave the current
        ' verb untouched, including one chosen from the list.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as the list handler; the two must change together, or the tenses would
        ' get a different radical depending on how the verb was loaded.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "ert"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
