' Replacement for lunLib's clsSerialize (outside library): turns a [Serializable] object into bytes.
Imports System.Runtime.Serialization.Formatters.Binary

Public Class clsSerialize

    Public Enum enumSerialType
        Binary
    End Enum

    Public Shared Function Serialize(ByVal obj As Object, ByVal SerialType As enumSerialType) As Byte()
        Using ms As New MemoryStream
            Dim bf As New BinaryFormatter
            bf.Serialize(ms, obj)
            Return ms.ToArray
        End Using
    End Function

End Class
