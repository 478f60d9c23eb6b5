''' <summary>
''' Empty form class; any splash screen behaviour comes from elsewhere.
''' </summary>
Public Class SplashScreen

End Class
