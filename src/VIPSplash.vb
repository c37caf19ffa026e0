Public Class VIPSplash
    ' The splash screen that My.MyApplication shows while the main form loads.
End Class
