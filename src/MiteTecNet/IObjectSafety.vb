''' <summary>
''' Declares the COM IObjectSafety interface by its GUID as IUnknown-based, so a COM host can ask an
''' implementing object which safety option bits it supports for a given interface ID and can set
''' them.
''' </summary>
<Global.System.Runtime.InteropServices.ComImport(), _
 Global.System.Runtime.InteropServices.Guid("CB5BDC81-93C1-11cF-8F20-00805F2CD064"), _
 Global.System.Runtime.InteropServices.InterfaceType(Global.System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IObjectSafety
    ''' <summary>
    ''' Both integer arguments are ByRef outputs: supported and currently enabled option bits for
    ''' the interface named by riid.
    ''' </summary>
    Sub GetInterfaceSafetyOptions( _
        ByRef riid As Global.System.Guid, _
        ByRef pdwSupportedOptions As Integer, _
        ByRef pdwEnabledOptions As Integer)

    ''' <summary>
    ''' Only the bits set in dwOptionsSetMask change, each taking its value from dwEnabledOptions.
    ''' </summary>
    Sub SetInterfaceSafetyOptions( _
        ByRef riid As Global.System.Guid, _
        ByVal dwOptionsSetMask As Integer, _
        ByVal dwEnabledOptions As Integer)
End Interface
