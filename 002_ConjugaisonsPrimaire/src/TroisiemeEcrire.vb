''' <summary>
''' Builds French conjugation tables for one verb on a form. The verb comes from
''' ModuleTroisiemeGroupe.Aconjuguer when the form is activated, or from the Verbes list. Either
''' way, infinitif, radical (the infinitive minus its last two characters) and participe (radical
''' plus "t") are filled in, and premiereL is set. Each tense button then rebuilds the Conjugaison
''' box from the pronouns, the radical or participle and that tense's endings. The simple tenses
''' also colour each ending red by searching for line feeds. A verb must be set before a tense is
''' clicked; until then the labels supply whatever text they hold.
''' </summary>
Public Class TroisiemeEcrire

    ''' <summary>
    ''' First character of the current infinitive. The simple-tense handlers read it to decide
    ''' whether the first person uses the elided pronoun in slot 6 of pronom.
    ''' </summary>
    Dim premiereL As String 'ajout du 10/02/2008
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer that the Activated handler applied, so that
    ''' the same value is not applied again.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Holds seven slots, 0 to 6: persons 0–5 followed by the elided first person. The tabs and
    ''' spaces in each entry line up the columns in Conjugaison.
    ''' </summary>
    Dim pronom(6) As String
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        pronom(0) = "je 		" 'ajout du 10/02/2008
        pronom(1) = "tu 		" 'ajout du 10/02/2008
        pronom(2) = "il, elle, on " 'ajout du 10/02/2008
        pronom(3) = "nous 	" 'ajout du 10/02/2008
        pronom(4) = "vous 	" 'ajout du 10/02/2008
        pronom(5) = "ils, elles 	" 'ajout du 10/02/2008
        ' Used only when the loop index is 0 and premiereL is a listed vowel, in place of slot 0.
        pronom(6) = "j' 		" 'ajout du 10/02/2008
    End Sub

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim terminaisonP(5) As String
        Dim Phrase As String = ""
        Dim i As Integer
        ' Every ending is padded to four characters, so the highlight below always selects exactly
        ' the ending.
        terminaisonP(0) = "s   "
        terminaisonP(1) = "s   "
        terminaisonP(2) = "t   "
        terminaisonP(3) = "vons"
        terminaisonP(4) = "vez "
        terminaisonP(5) = "vent"
        For i = 0 To 5
            ' Only a lowercase a, e, i, o, u or é switches the first person to slot 6; any other
            ' first letter, including capitals, keeps "je". For "écrire", premiereL is "é", so the
            ' first line reads "j'" plus "écris".
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0) Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaisonP(i) & vbNewLine
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaisonP(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = Phrase
        ' Starting at 1 makes the first InStr search begin at position 2. The loop stops when
        ' InStr returns 0, that is, when no line feed is left.
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' InStr is 1-based while Select is 0-based. A line feed found at position 20 sits at
            ' index 19, so Select(15, 4) covers indexes 15–18, the four characters just before it.
            Conjugaison.Select(i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim Phrase As String = ""
        Dim i As Integer
        Dim terminaisonI(5) As String
        ' Imparfait endings are padded to six characters, which is why the highlight below uses i
        ' - 7 and a length of 6 instead of 5 and 4.
        terminaisonI(0) = "vais  "
        terminaisonI(1) = "vais  "
        terminaisonI(2) = "vait  "
        terminaisonI(3) = "vions "
        terminaisonI(4) = "viez  "
        terminaisonI(5) = "vaient"
        For i = 0 To 5 'AJOUT
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0) Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaisonI(i) & vbNewLine
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaisonI(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = Phrase
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim terminaisonF(5) As String
        Dim Phrase As String = ""
        Dim i As Integer
        ' Future endings go straight onto the radical. With "écri" this gives "écrirai" and
        ' "écrirons", padded to four characters for the same highlight as the present.
        terminaisonF(0) = "rai "
        terminaisonF(1) = "ras "
        terminaisonF(2) = "ra  "
        terminaisonF(3) = "rons"
        terminaisonF(4) = "rez "
        terminaisonF(5) = "ront"
        For i = 0 To 5
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0) Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaisonF(i) & vbNewLine
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaisonF(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = Phrase
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim Phrase As String = ""
        Dim i As Integer
        Dim terminaisonImpe(2) As String
        terminaisonImpe(0) = "s   "
        terminaisonImpe(1) = "vons"
        terminaisonImpe(2) = "vez "
        ' The imperative has no pronouns and only three lines (tu, nous, vous forms). Each ending
        ' is still padded to four characters for the highlight.
        For i = 0 To 2
            Phrase = Phrase & radical.Text & terminaisonImpe(i) & vbNewLine
        Next
        Conjugaison.Text = Phrase
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminaisonPs(5) As String
        Dim Phrase As String = ""
        Dim i As Integer
        ' Passé simple endings are padded to six characters, matching the six-character highlight
        ' below. For "écri" they give "écrivis" and "écrivîmes".
        terminaisonPs(0) = "vis   "
        terminaisonPs(1) = "vis   "
        terminaisonPs(2) = "vit   "
        terminaisonPs(3) = "vîmes "
        terminaisonPs(4) = "vîtes "
        terminaisonPs(5) = "virent"
        For i = 0 To 5
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0) Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaisonPs(i) & vbNewLine
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaisonPs(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = Phrase
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim Phrase As String = ""
        Dim i As Integer
        ' This local array hides the field pronom. Slot 0 is always "j'" because every auxiliary
        ' form in term begins with a vowel.
        Dim pronom(5) As String

        Dim term(5) As String
        term(0) = "ai "
        term(1) = "as "
        term(2) = "a "
        term(3) = "avons "
        term(4) = "avez "
        term(5) = "ont "

        pronom(0) = "j' 		"
        pronom(1) = "tu 		"
        pronom(2) = "il, elle, on "
        pronom(3) = "nous 	"
        pronom(4) = "vous 	"
        pronom(5) = "ils, elles 	"
        For i = 0 To 5
            ' Compound tenses put the auxiliary form before the participle, such as "ai" plus
            ' "écrit". No ending is coloured here, so any red left over from a simple tense is
            ' replaced along with the text.
            Phrase = Phrase & pronom(i) & vbTab & term(i) & participe.Text & vbNewLine

        Next
        Conjugaison.Text = Phrase
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim Phrase As String = ""
        Dim i As Integer
        Dim pronom(5) As String

        Dim term(5) As String
        ' Same layout as the passé composé, with the imperfect of the auxiliary.
        term(0) = "avais "
        term(1) = "avais "
        term(2) = "avait "
        term(3) = "avions "
        term(4) = "aviez "
        term(5) = "avaient "


        pronom(0) = "j' 		"
        pronom(1) = "tu 		"
        pronom(2) = "il, elle, on "
        pronom(3) = "nous 	"
        pronom(4) = "vous 	"
        pronom(5) = "ils, elles 	"


        For i = 0 To 5
            Phrase = Phrase & pronom(i) & vbTab & term(i) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = Phrase
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Phrase As String = ""
        Dim i As Integer
        Dim pronom(5) As String

        Dim term(5) As String
        ' Same layout, with the passé simple of the auxiliary.
        term(0) = "eus "
        term(1) = "eus "
        term(2) = "eut "
        term(3) = "eûmes "
        term(4) = "eûtes "
        term(5) = "eurent "

        pronom(0) = "j' 		"
        pronom(1) = "tu 		"
        pronom(2) = "il, elle, on "
        pronom(3) = "nous 	"
        pronom(4) = "vous 	"
        pronom(5) = "ils, elles 	"
        For i = 0 To 5
            Phrase = Phrase & pronom(i) & vbTab & term(i) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = Phrase
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Phrase As String = ""
        Dim i As Integer
        Dim pronom(5) As String

        Dim term(5) As String
        ' Same layout, with the future of the auxiliary.
        term(0) = "aurai "
        term(1) = "auras "
        term(2) = "aura "
        term(3) = "aurons "
        term(4) = "aurez "
        term(5) = "auront "

        pronom(0) = "j' 		"
        pronom(1) = "tu 		"
        pronom(2) = "il, elle, on "
        pronom(3) = "nous 	"
        pronom(4) = "vous 	"
        pronom(5) = "ils, elles 	"
        For i = 0 To 5
            Phrase = Phrase & pronom(i) & vbTab & term(i) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = Phrase
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Choosing an item replaces the verb set by the Activated handler. Because
        ' dernierAconjuguer is left unchanged, the choice survives later activations.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last two characters, so "écrire" gives "écri" and the participle below becomes
        ' "écrit". An item shorter than two characters makes Substring throw, because the length
        ' would be negative.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "t"
        premiereL = infinitif.Text.Substring(0, 1) 'ajout du 10/02/2008
    End Sub


    ''' <summary>
    ''' Activated runs every time the window gets focus again. It sets all three labels from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when that value has changed since it was last applied,
    ''' so a verb picked in the list is kept.
    ''' </summary>
    Private Sub TroisiemeEcrire_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Returning early keeps a verb the user picked from Verbes until the module value changes
        ' again.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged, so both entry points leave radical,
        ' participe and premiereL consistent.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "t"
        premiereL = infinitif.Text.Substring(0, 1) 'ajout du 10/02/2008
    End Sub
End Class
