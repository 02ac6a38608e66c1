''' <summary>
''' Waiting window shown after the language choice, closed once the clock appears.
''' </summary>
Public Class Wartefenster

End Class
