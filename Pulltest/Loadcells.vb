''' <summary>
''' Declares a public class whose declaration here adds no members or behaviour.
''' </summary>
Public Class Loadcells

End Class
