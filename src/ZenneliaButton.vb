''' <summary>
''' The program's button. The designer sets its colours, style and text.
''' </summary>
Public Class ZenneliaButton
    Inherits Button

End Class
