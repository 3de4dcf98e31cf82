''' <summary>
''' Window that the main window's InfoD button shows, checked by FenetresInfoTests.
''' </summary>
Public Class InfoDeuxieme

End Class
