Imports System.Runtime.InteropServices.ComTypes

Partial Public Class ucVsdrNet
    Inherits UserControl
    Implements IObjectSafety

End Class
