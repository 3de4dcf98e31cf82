''' <summary>
''' Shows the conjugation of a verb picked from the Verbes list or taken from
''' ModuleTroisiemeGroupe.Aconjuguer, using a radical made by cutting the last four characters off
''' the infinitive. Loading a verb, on a list change or on activation, fills infinitif, radical and
''' participe and stores the first letter in premiereL. A verb must be loaded before any tense
''' button is pressed, since every tense reads those values. Each simple tense adds a fixed ending
''' table to radical.Text, writes the lines into Conjugaison and colours the endings red. The
''' compound tenses pair a table of avoir forms with participe.Text and apply no colour.
''' </summary>
Public Class TroisiemeValoir


    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is loaded; the simple tenses compare
    ''' it with six lowercase vowels to choose the elided first person.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer applied on activation; it starts as Nothing.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 follow the six persons and index 6 is the elided first person; the tab counts
    ''' differ by pronoun so that the verb column lines up.
    ''' </summary>
    Private pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab, "j' " + vbTab + vbTab}

#Region "Présent"
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim compteur As Integer
        Dim nouveautext As String
        ' Each ending is padded with spaces to four characters so the colouring step can select a
        ' fixed width; with the infinitive "valoir", radical "va" gives "vaux" and "valons".
        Dim terminaison() As String = {"ux  ", "ux  ", "ut  ", "lons", "lez ", "lent"}

        nouveautext = ""
        For compteur = 0 To 5
            ' Application d'une règle de la grammaire française pour l'emploi 
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                ' Only the first person is elided, and only for the six lowercase letters tested;
                ' an initial capital vowel keeps "je".
                nouveautext += pronom(6) + vbTab + radical.Text + terminaison(compteur) + vbCrLf
            Else

                nouveautext += pronom(compteur) + vbTab + radical.Text + terminaison(compteur) + vbCrLf
            End If

        Next
        Conjugaison.Text = nouveautext
        'Coloration des terminaisons
        compteur = 1
        Do While compteur <> 0
            ' InStr is 1-based and starts one past the previous hit, so it finds each line feed in
            ' turn; it returns 0 after the last line, which ends the loop.
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)

            If compteur = 0 Then Exit Do
            ' Select is 0-based, so with a line feed at 1-based position p, the four characters
            ' before it start at p - 5. This counts one character per line break in
            ' Conjugaison.Text. For "valoir" the first line has 12 characters, the feed is found
            ' at 13, and Select(8, 4) covers "ux  ".
            Conjugaison.Select((compteur - 5), 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "imparfait"

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim compteur As Integer
        Dim nouveautext As String
        ' Padded to six characters to match the Select(compteur - 7, 6) window below; "va" gives
        ' "valais" and "valions".
        Dim terminaison() As String = {"lais  ", "lais  ", "lait  ", "lions ", "liez  ", "laient"}

        nouveautext = ""

        For compteur = 0 To 5
            ' Application d'une règle de la grammaire française pour l'emploi 
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                nouveautext += pronom(6) + vbTab + radical.Text + terminaison(compteur) + vbCrLf
            Else

                nouveautext += pronom(compteur) + vbTab + radical.Text + terminaison(compteur) + vbCrLf
            End If
            ' apostrophe pour le j' avant voyelle
        Next
        'Affichage
        Conjugaison.Text = nouveautext

        ' Début de la coloration
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)

            If compteur = 0 Then Exit Do
            ' Same arithmetic as the present tense but with a six-character window, so the ending
            ' starts at p - 7.
            Conjugaison.Select((compteur - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "futur"

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim compteur As Integer
        Dim nouveautext As String
        ' The endings carry the "ud" of the future stem, so "va" gives "vaudrai" and "vaudront",
        ' each padded to six characters.
        Dim terminaison() As String = {"udrai ", "udras ", "udra  ", "udrons", "udrez ", "udront"}

        nouveautext = ""
        For compteur = 0 To 5
            ' Application d'une règle de la grammaire française pour l'emploi 
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                nouveautext += pronom(6) + vbTab + radical.Text + terminaison(compteur) + vbCrLf

            Else

                nouveautext += pronom(compteur) + vbTab + radical.Text + terminaison(compteur) + vbCrLf
            End If

        Next
        'Affichage
        Conjugaison.Text = nouveautext
        ' Début de la coloration
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)

            If compteur = 0 Then Exit Do
            Conjugaison.Select((compteur - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "impéraif"

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim compteur As Integer
        Dim nouveautext As String
        ' Only the three imperative persons, with no pronoun, so each line is just radical plus
        ' ending: "vaux", "valons", "valez".
        Dim terminaison() As String = {"ux  ", "lons", "lez "}

        nouveautext = ""
        For compteur = 0 To 2
            nouveautext += radical.Text + terminaison(compteur) + vbCrLf

        Next
        'Affichage
        Conjugaison.Text = nouveautext
        ' Début de la coloration
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)

            If compteur = 0 Then Exit Do
            ' A four-character window, as in the present tense, because these endings are also
            ' padded to four.
            Conjugaison.Select((compteur - 5), 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region
#Region "Passé simple"

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim compteur As Integer
        Dim nouveautext As String
        ' Padded to six characters for the coloring window; "va" gives "valus" and "valûmes".
        Dim terminaison() As String = {"lus   ", "lus   ", "lut   ", "lûmes ", "lûtes ", "lurent"}


        nouveautext = ""

        For compteur = 0 To 5
            ' Application d'une règle de la grammaire française pour l'emploi 
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                nouveautext += pronom(6) + vbTab + radical.Text + terminaison(compteur) + vbCrLf

            Else
                nouveautext += pronom(compteur) + vbTab + radical.Text + terminaison(compteur) + vbCrLf
            End If

        Next
        'Affichage
        Conjugaison.Text = nouveautext
        ' coloration des terminaisons
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Conjugaison.Text, vbLf)

            If compteur = 0 Then Exit Do
            Conjugaison.Select((compteur - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
#End Region

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Every form of avoir here starts with a vowel, so the first person is always "j'" and
        ' premiereL is not consulted.
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim compteur As Integer
        Dim nouveautext As String
        Dim pronomPasseCompose() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        nouveautext = ""
        For compteur = 0 To 5

            ' The participle is read from participe.Text, which is filled when the verb is loaded;
            ' compound tenses skip the coloring step.
            nouveautext += pronomPasseCompose(compteur) + vbTab + auxiliaire(compteur) + participe.Text + vbCrLf

        Next
        'Affichage
        Conjugaison.Text = nouveautext
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, with the imperfect of avoir.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim compteur As Integer
        Dim nouveautext As String
        Dim pronomPlusParfait() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        nouveautext = ""
        For compteur = 0 To 5

            nouveautext += pronomPlusParfait(compteur) + vbTab + auxiliaire(compteur) + participe.Text + vbCrLf

        Next
        'Affichage
        Conjugaison.Text = nouveautext
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same layout as the passé composé, with the passé simple of avoir.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim compteur As Integer
        Dim nouveautext As String
        Dim pronomPasseAnterieur() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        nouveautext = ""
        For compteur = 0 To 5

            nouveautext += pronomPasseAnterieur(compteur) + vbTab + auxiliaire(compteur) + participe.Text + vbCrLf

        Next
        'Affichage
        Conjugaison.Text = nouveautext
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Same layout as the passé composé, with the future of avoir.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim compteur As Integer
        Dim nouveautext As String
        Dim pronomFuturAnterieur() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        nouveautext = ""
        For compteur = 0 To 5

            nouveautext += pronomFuturAnterieur(compteur) + vbTab + auxiliaire(compteur) + participe.Text + vbCrLf

        Next
        'Affichage
        Conjugaison.Text = nouveautext
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    ''' <summary>
    ''' Loads the chosen verb the same way as the activation handler but leaves dernierAconjuguer
    ''' alone, so a later activation with an unchanged module value keeps this choice. The item must
    ''' be at least four characters long or Substring throws; "valoir" gives radical "va" and
    ''' participle "valu".
    ''' </summary>
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' entrée du verbe infinitif

        infinitif.Text = Verbes.SelectedItem.ToString()
        ' Affichage du verbe infinitif et identification du nombre de caractères
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "lu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs every time the form is activated. It reloads the verb from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since it was last applied, so a
    ''' verb chosen in the list is kept. The value needs at least four characters, or Substring
    ''' throws.
    ''' </summary>
    Private Sub TroisiemeValoir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' In Visual Basic, = treats Nothing and an empty string as equal, so an empty module value
        ' on first activation exits without loading anything.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Stored before the Substring calls, so if they throw on a short value, the same value is
        ' not tried again on the next activation.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Affichage du verbe infinitif et identification du nombre de caractères
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "lu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
