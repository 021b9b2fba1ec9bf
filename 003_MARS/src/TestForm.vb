''' <summary>
''' Declares the form class TestForm, whose body adds no members.
''' </summary>
Public Class TestForm

End Class
