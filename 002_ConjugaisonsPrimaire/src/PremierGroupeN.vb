''' <summary>
''' Builds and shows the conjugation of a first-group French verb, one tense at a time, in the
''' Conjugaison text box. When the form is activated, it reads the verb from AconjuguerG1. A
''' trailing "*" there marks a verb that takes être in compound tenses. From the verb it sets the
''' infinitive, stem and base participle controls, plus the letter and stem fields. Each tense
''' button then joins pronouns, a stem and fixed endings line by line, so the activation handler
''' must have run first. Simple tenses then color every ending red by finding each line break;
''' compound tenses pick avoir or être from derniereL and color nothing.
''' </summary>
Public Class PremierGroupeN
    ''' <summary>
    ''' True when the stem has a plain e second-to-last (pes, lev); radi1 then takes the è form and
    ''' the future uses it.
    ''' </summary>
    Private peser As Boolean
    ''' <summary>
    ''' Stems with é or e turned into è, set on activation; radi1 feeds the changed present persons,
    ''' the first imperative line and the future when peser is set, while radi2 only feeds radi1.
    ''' </summary>
    Private radi1, radi2 As String
    ''' <summary>
    ''' First letter of the infinitive, used for elision, and last character of the raw verb, where
    ''' "*" selects être.
    ''' </summary>
    Private premiereL, derniereL As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons; index 6 is the elided form that replaces index 0 when
    ''' the infinitive starts with a vowel.
    ''' </summary>
    Private pronom() As String = New String() {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}

    ''' <summary>
    ''' Present: je, tu, il and ils use radi1 so a changed stem shows (cède, cèdent), while nous and
    ''' vous keep the plain radical (cédons, cédez).
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        'déclaration des variables
        Dim term() As String = New String() {"e  ", "es ", "e  ", "ons", "ez ", "ent"} 'terminaisons 
        Dim chaine As String = ""
        'boucle pour avoir la conjug sous forme de chaine
        For i = 0 To 2
            ' Only lowercase a, e, i, o, u and é give the elided j'; any other first letter,
            ' including h or a capital, keeps je.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                chaine = chaine & pronom(6) & vbTab & radi1 & term(i) & vbNewLine 'cas où la première lettre de l'infinitif est une voyelle
            Else
                chaine = chaine & pronom(i) & vbTab & radi1 & term(i) & vbNewLine 'cas général
            End If
        Next
        ' Index 5 (ils, elles) goes back to radi1, so only nous and vous take radical.Text.
        For i = 3 To 5
            If i = 5 Then
                chaine = chaine & pronom(i) & vbTab & radi1 & term(i) & vbNewLine
            Else
                chaine = chaine & pronom(i) & vbTab & radical.Text & term(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = chaine
        'mise en couleur des terminaisons en rouge
        Dim [long] As Integer = 1
        While [long] <> 0
            ' InStr is 1-based, each search starts just past the last line feed found, and it
            ' returns 0 after the last line. The start offset assumes the control holds each break
            ' as a single line feed: with a line feed at position 20 (index 19), Select(16, 3)
            ' covers indexes 16 to 18, the ending. This is why every ending is padded to exactly
            ' three characters.
            [long] = InStr([long] + 1, Me.Conjugaison.Text, vbLf)
            If [long] = 0 Then Exit While
            Me.Conjugaison.Select([long] - 4, 3)
            Me.Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Imperfect: every person uses the plain radical, so no è appears (cédais, pesais).
    ''' </summary>
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Padded to five characters, the length of aient, which makes Select([long] - 6, 5) cover
        ' exactly the ending before each line feed.
        Dim term() As String = New String() {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim chaine As String = ""
        'conjugaison du verbe à l'imparfait
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                chaine = chaine & pronom(6) & vbTab & radical.Text & term(i) & vbNewLine
            Else
                chaine = chaine & pronom(i) & vbTab & radical.Text & term(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = chaine
        'mise en couleur des terminaisons en rouge
        Dim [long] As Integer = 1
        While [long] <> 0
            [long] = InStr([long] + 1, Me.Conjugaison.Text, vbLf)
            If [long] = 0 Then Exit While
            Me.Conjugaison.Select([long] - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Future: uses radi1 only when peser is set, giving pèserai; a stem with é keeps the plain
    ''' radical, so céder gives céderai even though radi1 holds cèd.
    ''' </summary>
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim term() As String = New String() {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}
        Dim chaine As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                If peser = True Then
                    chaine = chaine & pronom(6) & vbTab & radi1 & term(i) & vbNewLine
                Else
                    chaine = chaine & pronom(6) & vbTab & radical.Text & term(i) & vbNewLine
                End If
            Else
                If peser = True Then
                    chaine = chaine & pronom(i) & vbTab & radi1 & term(i) & vbNewLine
                Else
                    chaine = chaine & pronom(i) & vbTab & radical.Text & term(i) & vbNewLine
                End If
            End If
        Next
        Me.Conjugaison.Text = chaine
        Dim [long] As Integer = 1
        While [long] <> 0
            [long] = InStr([long] + 1, Me.Conjugaison.Text, vbLf)
            If [long] = 0 Then Exit While
            Me.Conjugaison.Select([long] - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Imperative lines carry no pronoun: the first takes radi1 and the other two take the plain
    ''' radical, as in cède, cédons, cédez.
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Three characters wide as in the present, so the same Select offset colors them.
        Dim term() As String = New String() {"e  ", "ons", "ez "}
        Dim chaine As String = ""
        'conjugaison du verbe à l'imperatif
        For i = 0 To 2
            If i = 0 Then
                chaine = chaine & radi1 & term(i) & vbNewLine
            Else
                chaine = chaine & radical.Text & term(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = chaine
        'mise en couleur des terminaisons en rouge
        Dim [long] As Integer = 1
        While [long] <> 0
            [long] = InStr([long] + 1, Me.Conjugaison.Text, vbLf)
            If [long] = 0 Then Exit While
            Me.Conjugaison.Select([long] - 4, 3)
            Me.Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Simple past: plain radical in every person.
    ''' </summary>
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        'conjugaison du verbe au passé simple
        Dim term() As String = New String() {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        Dim chaine As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                chaine = chaine & pronom(6) & vbTab & radical.Text & term(i) & vbNewLine
            Else
                chaine = chaine & pronom(i) & vbTab & radical.Text & term(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = chaine
        'mise en couleur des terminaisons en rouge
        Dim [long] As Integer = 1
        While [long] <> 0
            [long] = InStr([long] + 1, Me.Conjugaison.Text, vbLf)
            If [long] = 0 Then Exit While
            Me.Conjugaison.Select([long] - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Without a trailing "*", uses avoir with six persons. With it, uses être with eight,
    ''' splitting il/on from elle and ils from elles so the participle can agree. The participle is
    ''' read from participe.Text at click time, so it reflects whatever that control holds then.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim termv() As String = New String() {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pronomCompose() As String = New String() {"je 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        Dim term() As String = New String() {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Index 0 is j' because the auxiliary form ai starts with a vowel, whatever the verb's
        ' first letter.
        Dim pronomP() As String = New String() {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        'conjugaison du verbe au passé composé
        Dim chaine As String = ""
        Dim i As Integer

        If derniereL <> "*" Then
            For i = 0 To 5
                chaine = chaine & pronomP(i) & vbTab & term(i) & participe.Text & vbNewLine
            Next
        Else
            For i = 0 To 2
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & vbNewLine
            Next
            ' Agreement: elle adds e, nous, vous and ils add s, elles adds es, so tombé gives
            ' tombée, tombés and tombées.
            chaine = chaine & pronomCompose(3) & vbTab & termv(3) & participe.Text & "e" & vbNewLine
            For i = 4 To 6
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & "s" & vbNewLine
            Next
            chaine = chaine & pronomCompose(7) & vbTab & termv(7) & participe.Text & "es" & vbNewLine
        End If
        Me.Conjugaison.Text = chaine
    End Sub

    ''' <summary>
    ''' Pluperfect, with the same layout as the compound past; étais and avais both start with a
    ''' vowel, so index 0 of both pronoun tables is j'.
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim termv() As String = New String() {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        Dim pronomCompose() As String = New String() {"j' 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        Dim term() As String = New String() {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomP() As String = New String() {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        'conjugaison de verbe au plus que parfait
        Dim chaine As String = ""
        Dim i As Integer

        If derniereL <> "*" Then
            For i = 0 To 5
                chaine = chaine & pronomP(i) & vbTab & term(i) & participe.Text & vbNewLine
            Next
        Else
            For i = 0 To 2
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & vbNewLine
            Next
            chaine = chaine & pronomCompose(3) & vbTab & termv(3) & participe.Text & "e" & vbNewLine
            For i = 4 To 6
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & "s" & vbNewLine
            Next
            chaine = chaine & pronomCompose(7) & vbTab & termv(7) & participe.Text & "es" & vbNewLine
        End If
        Me.Conjugaison.Text = chaine
    End Sub

    ''' <summary>
    ''' Past anterior, with the same layout; fus keeps je while eus takes j'.
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim termv() As String = New String() {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pronomCompose() As String = New String() {"je 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        Dim term() As String = New String() {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomP() As String = New String() {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        'conjugaison du verbe au passé antérieur
        Dim chaine As String = ""
        Dim i As Integer

        If derniereL <> "*" Then
            For i = 0 To 5
                chaine = chaine & pronomP(i) & vbTab & term(i) & participe.Text & vbNewLine
            Next
        Else
            For i = 0 To 2
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & vbNewLine
            Next
            chaine = chaine & pronomCompose(3) & vbTab & termv(3) & participe.Text & "e" & vbNewLine
            For i = 4 To 6
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & "s" & vbNewLine
            Next
            chaine = chaine & pronomCompose(7) & vbTab & termv(7) & participe.Text & "es" & vbNewLine
        End If
        Me.Conjugaison.Text = chaine
    End Sub

    ''' <summary>
    ''' Future anterior, with the same layout; serai keeps je while aurai takes j'.
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim termv() As String = New String() {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronomCompose() As String = New String() {"je 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        Dim term() As String = New String() {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomP() As String = New String() {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        'conjuguaison du verbe au futur antérieur
        Dim chaine As String = ""
        Dim i As Integer

        If derniereL <> "*" Then
            For i = 0 To 5
                chaine = chaine & pronomP(i) & vbTab & term(i) & participe.Text & vbNewLine
            Next
        Else
            For i = 0 To 2
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & vbNewLine
            Next
            chaine = chaine & pronomCompose(3) & vbTab & termv(3) & participe.Text & "e" & vbNewLine
            For i = 4 To 6
                chaine = chaine & pronomCompose(i) & vbTab & termv(i) & participe.Text & "s" & vbNewLine
            Next
            chaine = chaine & pronomCompose(7) & vbTab & termv(7) & participe.Text & "es" & vbNewLine
        End If
        Me.Conjugaison.Text = chaine
    End Sub
    ''' <summary>
    ''' Runs every time the form becomes active, so every field and control the tense buttons read
    ''' is recomputed from AconjuguerG1 first.
    ''' </summary>
    Private Sub PremierGroupeN_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The last character is kept in derniereL; a "*" there marks an être verb and is stripped
        ' before display.
        derniereL = AconjuguerG1.Substring(Len(AconjuguerG1) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = AconjuguerG1.Substring(0, Len(AconjuguerG1) - 1)
        Else
            infinitif.Text = AconjuguerG1 ' affichage de l'infinitif dans la fenêtre le verbe à conjuguer
        End If
        ' Dropping the last two characters gives the stem: céder gives céd, and peser gives pes.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) ' calcul du radical 
        ' Appending é gives the base participle (céd gives cédé); the compound tenses add any
        ' agreement ending to it.
        participe.Text = radical.Text & "é" ' forme de base temporaire du participe passé
        ' Used only to choose the elided j' for the first person.
        premiereL = infinitif.Text.Substring(0, 1) ' récupération de la première lettre de l'infinitif
        ' routine qui sert à modifier le radical avant certaines terminaisons
        Dim pos As Integer
        Dim derniereLettreR As String
        pos = radical.Text.LastIndexOf("é")
        derniereLettreR = radical.Text.Substring(radical.Text.Length - 1)
        ' And binds tighter than Or. The rule applies when the stem holds an é second-to-last, or
        ' third-to-last when the stem does not end in "i". For example, "céd" becomes "cèd" and
        ' "régl" becomes "règl", while "tu" (tuer) has none and stays.
        If pos >= 0 And (pos = (radical.Text.Length - 2) Or (pos = radical.Text.Length - 3) And derniereLettreR <> "i") Then
            radi1 = radical.Text.Substring(0, pos) & "è" & radical.Text.Substring(pos + 1)
        Else
            radi1 = radical.Text
        End If
        ' Second rule: a plain e second-to-last in the stem, so pes becomes pès and lev becomes
        ' lèv, with peser set. For tu (tuer), pos is -1 and the target is 0, so the stem stays.
        pos = radical.Text.LastIndexOf("e")
        If pos = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, pos) & "è" & radical.Text.Substring(pos + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If
        ' When peser is set, radi2 overwrites whatever the é rule put in radi1.
        If peser = True Then
            radi1 = radi2
        End If
    End Sub

End Class
