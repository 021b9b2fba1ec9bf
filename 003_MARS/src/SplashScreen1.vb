''' <summary>
''' A sealed splash form whose Load handler does nothing.
''' </summary>
Public NotInheritable Class SplashScreen1


    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
