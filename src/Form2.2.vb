''' <summary>
''' Drawing window; Module1 writes its picture box and counters directly.
''' </summary>
Public Class Form2


End Class
