' Stand-in for Xceed.Zip.Licenser (not served): holds the licence key that MZM sets, nothing more.
' The zip work itself is modZip's, on System.IO.Compression.
Namespace Xceed.Zip

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

End Namespace
