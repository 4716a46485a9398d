''' <summary>
''' The program's error window. The Internet tweak pages keep a field of it; nothing shows it yet.
''' </summary>
Public Class CustomErrorForm
    Inherits Form
End Class
