' Declares Excel's Workbooks collection as a locally embedded COM interface. TypeIdentifier and
' the GUID let the runtime match it to Excel's own type, so no separate interop assembly is
' needed. Only two members are declared, and each is called through its DispId.
Imports DLT645规约电能表抄表模拟软件
Namespace Global.Microsoft.Office.Interop.Excel
<Global.System.Runtime.InteropServices.ComImport(), _
Global.System.Runtime.InteropServices.TypeIdentifier(), _
Global.System.Runtime.InteropServices.Guid("000208DB-0000-0000-C000-000000000046")> _
Public Interface Workbooks
    Inherits System.Collections.IEnumerable
    ''' <summary>
    ''' LCIDConversion(1) supplies a locale ID as the second unmanaged argument after Template,
    ''' which the caller may omit.
    ''' </summary>
    <System.Runtime.InteropServices.LCIDConversion(1), System.Runtime.InteropServices.DispId(181)> Function Add(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal Template As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Workbook
    ''' <summary>
    ''' DispId 0 makes this the default member, so workbooks(index) resolves here and Index is
    ''' passed as a VARIANT.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(0)> Default ReadOnly Property _Default(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal Index As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Workbook
End Interface
End Namespace
