''' <summary>
''' Shown by My.MyApplication while the main window loads; it holds no logic of its own.
''' </summary>
Public NotInheritable Class SplashScreen

End Class
