''' <summary>
''' The viewer's own settings, kept in vsdrNet.ini beside the program: the last address dialled,
''' the login password, the phone book slots and the last live-view layout.
''' </summary>
Public Class clsAppIni
    ''' <summary>Full path of the ini file.</summary>
    Public Shared FileName As String = IO.Path.Combine(Application.StartupPath, "vsdrNet.ini")

    Private Const SecVsdr As String = "VSDR"
    Private Const SecBooks As String = "PhoneBook"

    Public Shared Property VsdrLastIPAddr() As String
        Get
            Return ReadValue(SecVsdr, "LastIPAddr", "")
        End Get
        Set(ByVal value As String)
            WriteValue(SecVsdr, "LastIPAddr", value)
        End Set
    End Property

    Public Shared Property VsdrLastVdoSel() As UInt32
        Get
            Return CUInt(Val(ReadValue(SecVsdr, "LastVdoSel", "65535")))
        End Get
        Set(ByVal value As UInt32)
            WriteValue(SecVsdr, "LastVdoSel", value.ToString)
        End Set
    End Property

    Public Shared Property VsdrLastSplit() As vsdrShow.enumSplitMode
        Get
            Return CInt(Val(ReadValue(SecVsdr, "LastSplit", CInt(vsdrShow.enumSplitMode.SP16).ToString)))
        End Get
        Set(ByVal value As vsdrShow.enumSplitMode)
            WriteValue(SecVsdr, "LastSplit", CInt(value).ToString)
        End Set
    End Property

    ''' <summary>The password the phone book logs in to either recorder with.</summary>
    Public Shared ReadOnly Property VsdrLoginPwd() As String
        Get
            Return ReadValue(SecVsdr, "LoginPwd", "99999999")
        End Get
    End Property

    ''' <summary>Slot Index (from 0) of the phone book, as label_address.</summary>
    Public Shared Property VsdrPhoneBooks(ByVal Index As Integer) As String
        Get
            Return ReadValue(SecBooks, "Book" & (Index + 1).ToString, "")
        End Get
        Set(ByVal value As String)
            WriteValue(SecBooks, "Book" & (Index + 1).ToString, value)
        End Set
    End Property

    ''' <summary>The first Max slots of the phone book, an empty string for a slot not written.</summary>
    Public Shared Function GetPhoneBookList(ByVal Max As Integer) As List(Of String)
        Dim lines As List(Of String) = ReadLines()
        Dim lst As New List(Of String)
        For i As Integer = 0 To Max - 1
            lst.Add(FindValue(lines, SecBooks, "Book" & (i + 1).ToString, ""))
        Next
        Return lst
    End Function

    Private Shared Function ReadLines() As List(Of String)
        If IO.File.Exists(FileName) Then Return New List(Of String)(IO.File.ReadAllLines(FileName))
        Return New List(Of String)
    End Function

    Private Shared Function ReadValue(ByVal Section As String, ByVal Key As String, ByVal DefValue As String) As String
        Return FindValue(ReadLines(), Section, Key, DefValue)
    End Function

    Private Shared Function FindValue(ByVal lines As List(Of String), ByVal Section As String, ByVal Key As String, ByVal DefValue As String) As String
        Dim inSection As Boolean = False
        For Each s As String In lines
            Dim t As String = s.Trim
            If t.StartsWith("[") Then
                inSection = String.Equals(t, "[" & Section & "]", StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso t.IndexOf("="c) > 0 AndAlso String.Equals(t.Substring(0, t.IndexOf("="c)).Trim, Key, StringComparison.OrdinalIgnoreCase) Then
                Return t.Substring(t.IndexOf("="c) + 1)
            End If
        Next
        Return DefValue
    End Function

    Private Shared Sub WriteValue(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim lines As List(Of String) = ReadLines()
        Dim secAt As Integer = -1, endAt As Integer = lines.Count
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = lines(i).Trim
            If t.StartsWith("[") Then
                If secAt >= 0 Then endAt = i : Exit For
                If String.Equals(t, "[" & Section & "]", StringComparison.OrdinalIgnoreCase) Then secAt = i
            ElseIf secAt >= 0 AndAlso t.IndexOf("="c) > 0 AndAlso String.Equals(t.Substring(0, t.IndexOf("="c)).Trim, Key, StringComparison.OrdinalIgnoreCase) Then
                lines(i) = Key & "=" & Value
                IO.File.WriteAllLines(FileName, lines.ToArray)
                Exit Sub
            End If
        Next
        If secAt < 0 Then
            lines.Add("[" & Section & "]")
            endAt = lines.Count
        End If
        lines.Insert(endAt, Key & "=" & Value)
        IO.File.WriteAllLines(FileName, lines.ToArray)
    End Sub
End Class
