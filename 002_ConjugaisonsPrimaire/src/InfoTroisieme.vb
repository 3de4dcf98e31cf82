''' <summary>
''' Window that the main window's InfoT button shows, checked by FenetresInfoTests.
''' </summary>
Public Class InfoTroisieme

End Class
