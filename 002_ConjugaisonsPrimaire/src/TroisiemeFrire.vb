''' <summary>
''' Builds conjugation tables for verbs that follow the frire model. Choosing a verb in the Verbes
''' list, or activating the form with a new Aconjuguer value, fills infinitif, radical (the
''' infinitive minus its last three letters), participe (radical plus "it") and premiereL. Each
''' tense button rebuilds Conjugaison from scratch, one line per person, from a pronoun table, the
''' radical or participe, and a local ending or auxiliary table. The simple tenses then color each
''' ending red by finding line ends in the text. The buttons read whatever those boxes hold, so a
''' verb must be set before a tense is chosen.
''' </summary>
Public Class TroisiemeFrire
#Region "Déclaration de pronom au niveau du formulaire"
    ''' <summary>
    ''' First character of the infinitive. The simple-tense handlers compare it with a, e, i, o, u
    ''' and é to decide whether the first person takes the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronouns for the six persons in order, padded with tabs so the verb forms line up in one
    ''' column. Index 6 is the elided "j'", used instead of index 0 before a vowel.
    ''' </summary>
    Dim pronom As String() = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab, "j' " + vbTab + vbTab}
#End Region
#Region "présent"
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each ending is padded with spaces to five characters so the coloring step can select a
        ' span of fixed width.
        Dim terminaison As String() = {"is   ", "is   ", "it   ", "isons", "isez ", "isent"}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            ' The infinitive "frire" itself stops after the three singular persons (k = 0 to 2),
            ' and any other verb gets all six lines. With radical "fr" this gives "fris", "fris"
            ' and "frit".
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            ' Only the first person (k = 0) is elided. A verb whose first letter is one of these
            ' lowercase vowels or é gets "j'" in place of "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else : conjug = conjug & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug
        'Mise en couleur du présent
        Dim b As Integer = 1
        Do While b <> 0
            ' InStr counts from 1 and returns 0 once no line feed is left, which ends the loop.
            ' Each search starts one position past the previous hit.
            b = InStr(b + 1, Conjugaison.Text, Chr(10))
            If b = 0 Then
                Exit Do
            End If
            ' With the line feed at 1-based position b, its 0-based index is b-1. Select(b-6, 5)
            ' therefore covers the five characters just before it, which is the padded ending.
            Conjugaison.Select(b - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "imparfait"
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to seven characters, the length of "isaient", to match the wider
        ' coloring span below.
        Dim terminaison As String() = {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else : conjug = conjug & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug

        'Mise en couleur de l'imparfait
        Dim b As Integer = 1
        Do While b <> 0
            b = InStr(b + 1, Conjugaison.Text, Chr(10))
            If b = 0 Then
                Exit Do
            End If
            ' This is the same line-feed arithmetic as the présent, widened to seven characters.
            ' The span starts at b-8 and ends just before the line feed.
            Conjugaison.Select(b - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "futur"
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Endings go directly onto the radical, so "frire" gives "frirai", "friras" and "frira".
        ' They are padded to five characters like the présent.
        Dim terminaison As String() = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else : conjug = conjug & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug
        'Mise en couleur du futur
        Dim b As Integer = 1
        Do While b <> 0
            b = InStr(b + 1, Conjugaison.Text, Chr(10))
            If b = 0 Then
                Exit Do
            End If
            Conjugaison.Select(b - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "impératif"
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Only three persons (tu, nous, vous) and no pronoun column, so each line begins with the
        ' verb form itself.
        Dim terminaison As String() = {"is   ", "isons", "isez "}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            ' For "frire", only the first line, "fris", is produced.
            If (infinitif.Text) = "frire" And k > 0 Then Exit Do
            conjug = conjug & radical.Text & terminaison(k) & vbCrLf
            k = k + 1
        Loop While k < 3
        Conjugaison.Text = conjug
        'Mise en couleur de l'impératif
        Dim b As Integer = 1
        Do While b <> 0
            b = InStr(b + 1, Conjugaison.Text, Chr(10))
            If b = 0 Then
                Exit Do
            End If
            Conjugaison.Select(b - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "passé simple"
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Passé simple endings share the five-character padding, so the coloring below is the same
        ' as in the présent.
        Dim terminaison As String() = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(k) & vbCrLf
            Else : conjug = conjug & pronom(k) & vbTab & radical.Text & terminaison(k) & vbCrLf
            End If
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug
        'Mise en couleur du passé simple
        Dim b As Integer = 1
        Do While b <> 0
            b = InStr(b + 1, Conjugaison.Text, Chr(10))
            If b = 0 Then
                Exit Do
            End If
            Conjugaison.Select(b - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region

#Region "passé composé"
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Compound tenses put an auxiliary before participe instead of adding an ending to
        ' radical, and they color nothing.
        Dim auxiliaire As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local pronoun list puts "j'" first because every auxiliary in these tenses starts
        ' with a vowel, so no first-letter test is needed.
        Dim pronompc As String() = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            conjug = conjug & pronompc(k) & vbTab & auxiliaire(k) & participe.Text & vbCrLf
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug
    End Sub
#End Region
#Region "plus que parfait"
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same construction as the passé composé, using the imperfect of avoir. "frire" again
        ' stops after the singular persons.
        Dim auxiliaire As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronompc As String() = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            conjug = conjug & pronompc(k) & vbTab & auxiliaire(k) & participe.Text & vbCrLf
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug
    End Sub
#End Region
#Region "passé antérieur"
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The auxiliary is in the passé simple ("eus", "eut"...), and the rest matches the other
        ' compound tenses.
        Dim auxiliaire As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronompc As String() = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            conjug = conjug & pronompc(k) & vbTab & auxiliaire(k) & participe.Text & vbCrLf
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug
    End Sub
#End Region
#Region "Futur antérieur"
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The auxiliary is in the future ("aurai"...). With participe "frit" the first line reads
        ' "j' aurai frit".
        Dim auxiliaire As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronompc As String() = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim conjug As String = ""
        Dim k As Integer = 0
        Do
            If (infinitif.Text) = "frire" And k > 2 Then Exit Do
            conjug = conjug & pronompc(k) & vbTab & auxiliaire(k) & participe.Text & vbCrLf
            k = k + 1
        Loop While k < 6
        Conjugaison.Text = conjug
    End Sub
#End Region

#Region "sélection verbe"
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Dropping the last three letters leaves the stem: "frire" gives "fr" and participe
        ' becomes "frit". An item shorter than three characters gives Substring a negative length,
        ' which throws.
        radical.Text = (infinitif.Text).Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "it"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
#End Region

    ''' <summary>
    ''' This runs every time the form becomes active. It resets the verb, stem, participle and first
    ''' letter from Aconjuguer only when it has changed since it was last applied, so a verb chosen
    ''' in the list is kept.
    ''' </summary>
    Private Sub TroisiemeFrire_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Lance en automatic le verbe sélectionné avec un autre verbe du troisième groupe
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged, so both entry points leave radical,
        ' participe and premiereL consistent with infinitif.
        radical.Text = (infinitif.Text).Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "it"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
