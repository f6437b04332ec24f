''' <summary>
''' Declares this control type with an empty body and no logic.
''' </summary>
Public Class MyControlModOrToolBlankSpace

End Class
