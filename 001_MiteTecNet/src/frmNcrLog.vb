''' <summary>
''' The VSDR recorder's NCR log window. Declared here with the members its callers use; the window
''' itself is not built yet.
''' </summary>
Public Class frmNcrLog
    Inherits Form

    Public Shared IsShow As Boolean = False
End Class
