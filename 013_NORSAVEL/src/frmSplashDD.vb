' Splash screen of the DD variant, shown by Sub Main while the program starts: frmSplashPastel's.
Friend Class frmSplashDD
    Inherits frmSplashPastel
End Class
