''' <summary>
''' Window that the main window's InfoP button shows, checked by FenetresInfoTests.
''' </summary>
Public Class InfoPremier

End Class
