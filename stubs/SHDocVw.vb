' Stand-in for the interop type of the Windows browser ActiveX (SHDocVw), which Mono on Linux
' does not have. BrowserForm only declares a field of this type, so the type alone is enough.
Namespace Global.SHDocVw
    Public Interface WebBrowser
    End Interface
End Namespace
