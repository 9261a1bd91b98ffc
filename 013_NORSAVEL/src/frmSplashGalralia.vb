' Splash screen of the Galralia variant, shown by Sub Main while the program starts: frmSplashPastel's.
Friend Class frmSplashGalralia
    Inherits frmSplashPastel
End Class
