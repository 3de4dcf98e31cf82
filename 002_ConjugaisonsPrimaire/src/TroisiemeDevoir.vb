''' <summary>
''' Shows French verb conjugations in a rich-text box for verbs whose last five letters get replaced
''' by fixed endings such as "ois" and "evons". The infinitive comes from the Verbes list or, when
''' the form is activated, from ModuleTroisiemeGroupe.Aconjuguer. Either way it is split into a
''' radical (the infinitive minus its last five characters), a participle (the radical plus "û") and
''' its first letter. Each tense button then joins pronoun, radical and ending for each person.
''' Compound tenses join a form of avoir with the participle instead. One of the two loaders must
''' run first, or the tables contain an empty radical.
''' </summary>
Public Class TroisiemeDevoir

    ''' <summary>
    ''' First letter of the infinitive; the simple tenses use it to decide whether the first person
    ''' elides to "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Infinitive loaded at the last activation, so reactivating with the same verb does not reload
    ''' the fields.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs align the conjugated forms in one column. Index 6 is the elided first person, used in
    ''' place of index 0 when the verb starts with a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, _
                                "il, elle, on ", "nous " & vbTab, "vous " & vbTab, _
                                 "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles present.Click
        Dim i As Integer
        ' Every ending is padded to six characters so the highlight loop can select a fixed width
        ' before each line break.
        Dim terminaisons() As String = {"ois   ", "ois   ", "oit   ", "evons ", "evez  ", "oivent"}
        Dim s As String = ""
        For i = 0 To 5
            ' Only the first row elides. For "devoir" the first letter is "d", so the row reads
            ' "je" followed by tabs and then "dois".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") _
            And i = 0 Then
                s = s & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                s = s & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = s
        'Mise en évidence des terminaisons
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' InStr is 1-based and Select is 0-based. A start of i - 7 with a length of 6
            ' therefore covers exactly the six characters just before the linefeed, which are the
            ' padded ending.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles imparfait.Click
        Dim i As Integer
        ' Imperfect endings are seven characters wide, so the selection below uses i - 8 and a
        ' length of 7.
        Dim terminaisons() As String = {"evais  ", "evais  ", "evait  ", "evions ", "eviez  ", "evaient"}
        Dim s As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") _
            And i = 0 Then
                s = s & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                s = s & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = s
        'Mise en évidence des terminaisons
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles futur.Click
        Dim i As Integer
        ' Six characters wide, like the present, so the same offsets apply.
        Dim terminaisons() As String = {"evrai ", "evras ", "evra  ", "evrons", "evrez ", "evront"}
        Dim s As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") _
            And i = 0 Then
                s = s & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                s = s & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = s
        'Mise en évidence des terminaisons
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles imperatif.Click
        Dim i As Integer
        ' Three rows (tu, nous, vous) with no pronoun column and five-character endings,
        ' highlighted with i - 6 and a length of 5.
        Dim terminaisons() As String = {"ois  ", "evons", "evez "}
        Dim s As String = ""
        For i = 0 To 2
            s = s & radical.Text & terminaisons(i) & vbCrLf
        Next
        Conjugaison.Text = s
        'Mise en évidence des terminaisons
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles PasseSimple.Click
        Dim i As Integer
        ' Five-character endings, matching Select(i - 6, 5) below.
        Dim terminaisons() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim s As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") _
            And i = 0 Then
                s = s & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                s = s & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = s
        'Mise en évidence des terminaisons
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles PasseCompose.Click
        Dim auxiliaireAvoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field. Its first entry is always "j'" because every form of
        ' avoir starts with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
            "il, elle, on ", "nous " & vbTab, "vous " & vbTab, _
             "ils, elles " & vbTab}
        Dim s As String = ""
        Dim i As Integer
        For i = 0 To 5
            ' Compound forms are not highlighted. For "devoir" the first row ends in "ai dû".
            s = s & pronom(i) & vbTab & auxiliaireAvoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = s
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PlusParfait.Click
        Dim auxiliaireAvoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
            "il, elle, on ", "nous " & vbTab, "vous " & vbTab, _
             "ils, elles " & vbTab}
        Dim s As String = ""
        Dim i As Integer
        For i = 0 To 5
            s = s & pronom(i) & vbTab & auxiliaireAvoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = s
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PasseAnterieur.Click
        ' Past anterior uses the past simple of avoir and follows the same pattern as the other
        ' compound tenses.
        Dim auxiliaireAvoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
            "il, elle, on ", "nous " & vbTab, "vous " & vbTab, _
             "ils, elles " & vbTab}
        Dim s As String = ""
        Dim i As Integer
        For i = 0 To 5
            s = s & pronom(i) & vbTab & auxiliaireAvoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = s
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles FuturAnterieur.Click
        Dim auxiliaireAvoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
            "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim s As String = ""
        Dim i As Integer
        For i = 0 To 5
            s = s & pronom(i) & vbTab & auxiliaireAvoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = s
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Removing five characters keeps only the radical, so "devoir" gives "d". An infinitive
        ' shorter than five characters makes the length negative, and Substring then throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        ' For "devoir" this gives "dû", the participle every compound tense uses.
        participe.Text = radical.Text & "û"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeDevoir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Activated
        ' Leaves the fields unchanged when the module value matches the last one loaded, so a verb
        ' picked from the list stays shown after reactivation.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        participe.Text = radical.Text & "û"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
