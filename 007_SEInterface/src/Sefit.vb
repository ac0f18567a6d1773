''' <summary>
''' Plain value types: edge and point nodes carrying a lower and a high ID, integer triples, and a
''' kind-of-value enumeration. pointnode3d marshals its point3d field as an inline fixed
''' 60-character string.
''' </summary>
Public Structure EdgeNode
    Dim lowerID As Int32
    Dim highID As Int32
    Dim x As Int32
    Dim y As Int32

End Structure
Public Structure Integer3D
    Dim x As Int32
    Dim y As Int32
    Dim z As Int32
End Structure

Public Enum ValueTypes
    Invalid
    Constant
    List
    Iteration
End Enum

Public Structure pointnode3d
    Dim lowerID As Int32
    Dim highID As Int32
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeConst:=60)> _
    Public point3d As String
End Structure
