''' <summary>
''' The splash window that the exit button closes and disposes through My.Forms.
''' </summary>
Public Class SplashScreen1
    Inherits System.Windows.Forms.Form
End Class
