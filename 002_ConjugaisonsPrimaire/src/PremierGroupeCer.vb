''' <summary>
''' Builds the conjugation table of a French verb ending in -cer in a rich text box, one tense per
''' button. Choosing a verb in Verbes, or activating the form with a new AconjuguerG1 value, sets
''' the shared fields: the radical, the participle, the stem with a final e or é turned to è, a flag
''' for a final e, and the first letter used for elision. Each simple-tense handler joins a pronoun,
''' a stem and a fixed-width ending on each row, then colors the ending red. The compound tenses
''' join a form of avoir with the participle instead. A verb has to be loaded before a tense button
''' produces a meaningful table.
''' </summary>
Public Class PremierGroupeCer
    ''' <summary>
    ''' True only when the radical ends in a plain e. futur_Click then builds every row on the è
    ''' stem, so the radical dépe gives dépècerai.
    ''' </summary>
    Dim peser As Boolean
    ''' <summary>
    ''' The stem with a final é or e replaced by è, so the radical rapié gives rapiè. It equals radi
    ''' when the radical ends in neither letter.
    ''' </summary>
    Dim radi1 As String
    Dim premiereL As String
    ''' <summary>
    ''' Holds the last AconjuguerG1 value applied on activation. It starts as Nothing.
    ''' </summary>
    Dim dernierAconjuguer As String
    Dim radi As String
    ''' <summary>
    ''' Indexes 0 to 5 follow je through ils. Index 6 is the elided j' that replaces row 0 when the
    ''' infinitive starts with a, e, i, o, u or é. The tabs pad each pronoun so the stems line up in
    ''' one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim txt As String = ""
        Dim terminaison() As String = {"ce  ", "ces ", "ce  ", "çons", "cez ", "cent"}
        ' Singular rows use the è stem (je rapièce), and so does ils at index 5. Nous and vous
        ' keep radi (nous rapiéçons).
        For i = 0 To 2
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                txt = txt & pronom(6) & vbTab & radi1 & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab & radi1 & terminaison(i) & vbNewLine
            End If
        Next i
        For i = 3 To 5
            If i = 5 Then
                txt = txt & pronom(i) & vbTab & radi1 & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab & radi & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = txt
        'coloration de la terminaison de conjugaison en rouge
        i = 1
        Do Until i = 0
            ' Every ending is padded to four characters, so the four characters before each line
            ' feed are the ending. InStr is 1-based, so a line feed found at position i has the
            ' 0-based index i-1, and Select(i-5, 4) covers indexes i-5 to i-2. These offsets
            ' assume each line break in the control's text is a single character.
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.[Select](i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim txt As String = ""
        ' Endings are padded to six characters to match Select(i-7, 6) below. The ç keeps the soft
        ' c before a and o, while the nous and vous forms keep a plain c before i.
        Dim terminaison() As String = {"çais  ", "çais  ", "çait  ", "cions ", "ciez  ", "çaient"}
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                txt = txt & pronom(6) & vbTab & radi & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab & radi & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = txt
        i = 1
        '    coloration de la terminaison de conjugaison en rouge
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.[Select](i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim txt As String = ""
        Dim terminaison() As String = {"cerai ", "ceras ", "cera  ", "cerons", "cerez ", "ceront"}
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' Only a radical ending in plain e uses the è stem in the future. A radical ending
                ' in é keeps radical.Text, which gives rapiécerai.
                If peser = True Then
                    txt = txt & pronom(6) & vbTab & radi1 & terminaison(i) & vbNewLine
                Else
                    txt = txt & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
                End If
            Else
                If peser = True Then
                    txt = txt & pronom(i) & vbTab & radi1 & terminaison(i) & vbNewLine
                Else
                    txt = txt & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
                End If
            End If

        Next i
        Conjugaison.Text = txt
        'coloration de la terminaison de conjugaison en rouge
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.[Select](i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim txt As String = ""
        Dim terminaison() As String = {"ce  ", "çons", "cez "}
        For i = 0 To 2
            ' The rows have no pronouns and stand for tu, nous and vous. Only the tu form uses the
            ' è stem.
            If i = 0 Then
                txt = txt & radi1 & terminaison(i) & vbNewLine
            Else
                txt = txt & radi & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = txt
        i = 1
        '    coloration de la terminaison de conjugaison en rouge
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.[Select](i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim txt As String = ""
        ' Every row uses the unchanged radical. The ç appears before a and â, while cèrent keeps a
        ' plain c before è.
        Dim terminaison() As String = {"çai   ", "ças   ", "ça    ", "çâmes ", "çâtes ", "cèrent"}
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                txt = txt & pronom(6) & vbTab & radi & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab & radi & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = txt
        i = 1
        '    coloration de la terminaison de conjugaison en rouge
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.[Select](i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Row 0 is always j', because every auxiliary form starts with a vowel. These compound
        ' tenses leave all text in the default color.
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim txt As String = ""
        For i = 0 To 5
            txt = txt & pronoms(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = txt
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' The same construction is used with the imperfect of avoir, for example j' avais placé.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim txt As String = ""
        For i = 0 To 5
            txt = txt & pronoms(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = txt

    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The same construction is used with the passé simple of avoir.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim txt As String = ""
        For i = 0 To 5
            txt = txt & pronoms(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = txt

    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The same construction is used with the future of avoir.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim txt As String = ""
        For i = 0 To 5
            txt = txt & pronoms(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = txt
    End Sub

  
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        Dim i As Integer
        ' Spaces are trimmed from the list item, then the last three characters are dropped to
        ' form the radical, so placer gives pla and the participle placé. The infinitive needs
        ' more than three characters.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "cé"
        radi = radical.Text
        premiereL = infinitif.Text.Substring(0, 1)
        peser = False
        ' LastIndexOf returns -1 when the letter is absent, and -1 never equals Length-1 for a
        ' non-empty radical. As a result, only a final é is replaced.
        i = radical.Text.LastIndexOf("é")
        If i = radical.Text.Length - 1 Then
            radi1 = radical.Text.Substring(0, i) & "è"
        Else
            radi1 = radical.Text
        End If
        ' This check runs after the é case. A radical can end in only one of the two letters, so
        ' at most one branch rewrites radi1, and only this branch sets peser.
        i = radical.Text.LastIndexOf("e")
        If i = radical.Text.Length - 1 Then
            radi1 = radical.Text.Substring(0, i) & "è"
            peser = True
        End If
    End Sub


    Private Sub PremierGroupeCer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim i As Integer
        ' This runs on every activation, but AconjuguerG1 replaces a verb chosen in Verbes only when
        ' it has changed since it was last applied.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        ' This repeats the derivation in Verbes_SelectedIndexChanged but without the Trim.
        ' Changing one copy without the other would make the two ways of loading a verb produce
        ' different fields.
        infinitif.Text = AconjuguerG1.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "cé"
        radi = radical.Text
        premiereL = infinitif.Text.Substring(0, 1)
        peser = False
        i = radical.Text.LastIndexOf("é")
        If i = radical.Text.Length - 1 Then
            radi1 = radical.Text.Substring(0, i) & "è"
        Else
            radi1 = radical.Text
        End If
        i = radical.Text.LastIndexOf("e")
        If i = radical.Text.Length - 1 Then
            radi1 = radical.Text.Substring(0, i) & "è"
            peser = True
        End If
    End Sub

End Class
