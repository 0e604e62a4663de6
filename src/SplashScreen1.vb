''' <summary>
''' Declares a public class that cannot be inherited, adding no members here.
''' </summary>
Public NotInheritable Class SplashScreen1

End Class
