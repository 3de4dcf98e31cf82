''' <summary>
''' The windows that the main window opens beside the conjugations: the three "Quels sont-ils ?"
''' windows and the about box.
''' </summary>
Public Class FenetresInfoTests

    ''' <summary>
    ''' Each main-window button is paired with the window it shows and an ending that the window's
    ''' first control must mention: InfoD goes with "-issons".
    ''' </summary>
    <Theory>
    <InlineData("InfoP", "InfoPremier", "-er")>
    <InlineData("InfoD", "InfoDeuxieme", "-issons")>
    <InlineData("InfoT", "InfoTroisieme", "-oir")>
    Public Sub Quels_sont_ils_ouvre_la_fenetre_de_son_groupe(ByVal bouton As String, ByVal nom As String, ByVal regle As String)
        Cliquer(Principale(), bouton)
        Dim fenetre = FenetreNommee(nom)
        Assert.True(fenetre.Visible)
        Assert.Contains(regle, fenetre.Controls(0).Text)
    End Sub

    <Fact>
    Public Sub Le_bouton_image_ouvre_la_boite_a_propos_jusqu_a_OK()
        Dim textes As New List(Of String)
        ' The picture button opens the box modally, so the click only returns once the box closes.
        ' The timer ticks inside that modal loop, reads the texts and presses OK. It stops itself
        ' first so it fires only once.
        Dim minuterie As New Timer With {.Interval = 100}
        AddHandler minuterie.Tick, Sub()
                                       minuterie.Stop()
                                       Dim boite = MyProject.Forms.AboutBox1
                                       textes.AddRange({boite.LabelTitle.Text, boite.LabelVersion.Text, boite.LabelCopyright.Text, boite.LabelCompanyName.Text, boite.TextBoxDescription.Text})
                                       boite.OKButton.PerformClick()
                                   End Sub
        minuterie.Start()
        Cliquer(Principale(), "Button1")
        Assert.Equal({"Conjugaisons", "Version 1.0.0.0", "Copyright © Conjugaisons Primaire", "Conjugaisons Primaire"}, textes.Take(4))
        Assert.Contains("verbes", textes(4))
        Assert.False(MyProject.Forms.AboutBox1.Visible)
    End Sub
End Class
