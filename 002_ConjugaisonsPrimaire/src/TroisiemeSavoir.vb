''' <summary>
''' Shows the conjugation of a third-group verb conjugated like savoir, taken from
''' ModuleTroisiemeGroupe.Aconjuguer when the form loads. The load handler cuts the last five
''' characters off the infinitive to get the stem, adds u to make the past participle and stores the
''' first letter. Every tense button then reads those values. The simple tenses join each person's
''' ending to the stem, write the lines to Conjugaison and colour the endings red. The compound
''' tenses put a form of avoir before the participle and add no colour.
''' </summary>
Public Class TroisiemeSavoir

    ''' <summary>
    ''' First character of the infinitive, set on load. The simple tenses compare it with a, e, i,
    ''' o, u and é to choose between je and j' for the first person.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Pronouns padded with tabs so the stems line up in one column. Indices 0 to 5 follow the
    ''' persons in order, and index 6 is the elided j' used in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    '=================================================================
    'présent
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        'déclaration des variables
        Dim compteur As Integer
        ' Each ending is padded with spaces to five characters, so the red highlight below can
        ' select a fixed width before each line break.
        Dim temps() As String = {"ais  ", "ais  ", "ait  ", "avons", "avez ", "avent"}
        Dim texte As String
        'initialisation des variables
        texte = ""
        compteur = 0

        Do
            'si le verbe commence par une voyelle --> pronomJ'
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                ' Only the first person can elide, so index 6 replaces je only when compteur is 0
                ' and the stored first letter is one of the listed lowercase vowels.
                texte = texte & pronom(6) & vbTab & radical.Text & temps(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & temps(compteur) & vbCrLf
            End If

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte

        'mise en rouge
        compteur = 1
        Do While compteur <> 0
            ' InStr returns the 1-based position p of the next line feed, or 0 when none is left,
            ' which ends the loop. The next search starts at p plus 1, past the line feed just
            ' found.
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            ' Select is zero-based, so the line feed sits at p minus 1, and starting at p minus 6
            ' for 5 characters covers the five characters just before it, which is the padded
            ' ending. For example, a line feed found at p = 20 selects indices 14 to 18.
            Conjugaison.Select(compteur - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    '=================================================================
    'imparfait
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        'déclaration des variables
        Dim compteur As Integer
        ' Endings padded to seven characters, the width of avaient, to match the Select offset of
        ' 8 and length of 7 below.
        Dim temps() As String = {"avais  ", "avais  ", "avait  ", "avions ", "aviez  ", "avaient"}
        Dim texte As String

        'initialisation des variables
        texte = ""
        compteur = 0

        Do
            'si le verbe commence par une voyelle --> pronomJ'
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & temps(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & temps(compteur) & vbCrLf
            End If

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte

        'mise en rouge
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            ' Same arithmetic as the present with width 7: start at p minus 8 so the selection
            ' ends just before the line feed.
            Conjugaison.Select(compteur - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    '=================================================================
    'futur
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        'déclaration des variables
        Dim compteur As Integer
        ' Padded to six characters, the width of aurons and auront, so the highlight uses an
        ' offset of 7 and a length of 6.
        Dim temps() As String = {"aurai ", "auras ", "aura  ", "aurons", "aurez ", "auront"}
        Dim texte As String

        'initialisation des variables
        texte = ""
        compteur = 0

        Do
            'si le verbe commence par une voyelle --> pronomJ'
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & temps(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & temps(compteur) & vbCrLf
            End If

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte

        'mise en rouge
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            Conjugaison.Select(compteur - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    '=================================================================
    'impératif
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        'déclaration des variables
        Dim compteur As Integer
        ' The imperative has three persons and no pronouns. For example, the stem s from savoir
        ' gives sache, sachons and sachez.
        Dim temps() As String = {"ache  ", "achons", "achez "}
        Dim texte As String

        'initialisation des variables
        texte = ""
        compteur = 0

        Do
            ' Each line is only the stem plus the ending, and the loop stops after index 2, giving
            ' three lines.
            texte = texte & radical.Text & temps(compteur) & vbCrLf

            compteur = compteur + 1
        Loop Until compteur > 2
        Conjugaison.Text = texte

        'mise en rouge
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            ' Endings are six characters wide, so this uses the same offsets as the future.
            Conjugaison.Select(compteur - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    '=================================================================
    'passé simple
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        'déclaration des variables
        Dim compteur As Integer
        ' Five-character padding, the width of urent, lets this tense reuse the present's
        ' highlight offsets.
        Dim temps() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim texte As String

        'initialisation des variables
        texte = ""
        compteur = 0

        Do
            'si le verbe commence par une voyelle --> pronomJ'
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & temps(compteur) & vbCrLf
            Else
                texte = texte & pronom(compteur) & vbTab & radical.Text & temps(compteur) & vbCrLf
            End If

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte

        'mise en rouge
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)
            If compteur = 0 Then Exit Do
            Conjugaison.Select(compteur - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    '=================================================================
    'passé composé
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        'déclaration des variables
        Dim temps() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim compteur As Integer
        Dim texte As String
        ' Every compound tense starts with a form of avoir, which begins with a vowel, so the
        ' first person is always j' and premiereL is not consulted.
        Dim pronomJ() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        'initialisation des variables
        texte = ""
        compteur = 0


        Do
            ' Each line is the pronoun, the auxiliary, then the participle built in the load
            ' handler. No red highlight is applied to compound tenses.
            texte = texte & pronomJ(compteur) & vbTab & temps(compteur) & participe.Text & vbCrLf

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte
    End Sub
    '=================================================================
    'plus que parfait
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        'déclaration des variables
        Dim temps() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim compteur As Integer
        Dim texte As String
        ' Same layout as the passé composé, with the imperfect of avoir as auxiliary, giving j'
        ' avais su for savoir.
        Dim pronomJ() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        'initialisation des variables
        texte = ""
        compteur = 0


        Do
            texte = texte & pronomJ(compteur) & vbTab & temps(compteur) & participe.Text & vbCrLf

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte
    End Sub
    '=================================================================
    'passé antérieur
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        'déclaration des variables
        Dim temps() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim compteur As Integer
        Dim texte As String
        ' The auxiliary here is the passé simple of avoir. eus also begins with a vowel, so j'
        ' still fits the first person.
        Dim pronomJ() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        'initialisation des variables
        texte = ""
        compteur = 0


        Do
            texte = texte & pronomJ(compteur) & vbTab & temps(compteur) & participe.Text & vbCrLf

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte
    End Sub
    '=================================================================
    'futur antérieur
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        'déclaration des variables
        Dim temps() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim compteur As Integer
        Dim texte As String
        ' The future of avoir is the auxiliary, so the first line reads j' aurai followed by the
        ' participle.
        Dim pronomJ() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        'initialisation des variables
        texte = ""
        compteur = 0


        Do
            texte = texte & pronomJ(compteur) & vbTab & temps(compteur) & participe.Text & vbCrLf

            compteur = compteur + 1
        Loop Until compteur > 5
        Conjugaison.Text = texte
    End Sub

    Private Sub TroisiemeSavoir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Every tense button reads the stem, participle and first letter set in this handler, so
        ' they depend on it having run.
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer

        'recup radical
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        'participe passé
        participe.Text = radical.Text & "u"
        'récup 1ère lettre
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

End Class
