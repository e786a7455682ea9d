' Replacement for lunLib's clsMultiLang (outside library): the language menu and the language files of
' control texts, in the folder Lang beside the program (UTF-8 text):
' - LangMenu.ini: "CurrentLang=<index>", then one "<display name>=<language file>" line a language, in menu
'   order (missing: one language, English=English.lng);
' - <language file>: a "[<form or control class>]" section a form, then "<control name>=<text>" lines ("$this"
'   for the form itself; a line break in a text is written \n, a backslash \\).
' LoadLang sets the texts that the current language's file holds (the others keep or get back their designer
' texts); ExportLangFile writes into that file the (non-empty) texts of the forms it is given, keeping the
' file's other sections, for a translator to edit.
Imports System.Text

Public Class clsMultiLang

    Public Class stLangMenu
        Public DisplayName As String
        Public FileName As String
    End Class

    Public LangMenu() As stLangMenu = {}
    Public CurrentLang As Integer = 0

    Private _LangPath As String
    Private _Texts As New Dictionary(Of String, Dictionary(Of String, String))
    Private _Original As New Runtime.CompilerServices.ConditionalWeakTable(Of Object, String)

    Public Sub New()
        Me.New(Path.Combine(Application.StartupPath, "Lang"))
    End Sub

    Public Sub New(ByVal LangPath As String)
        _LangPath = LangPath
    End Sub

    Private ReadOnly Property MenuFile() As String
        Get
            Return Path.Combine(_LangPath, "LangMenu.ini")
        End Get
    End Property

    Private ReadOnly Property LangFile() As String
        Get
            Return Path.Combine(_LangPath, LangMenu(CurrentLang).FileName)
        End Get
    End Property

    Public Sub LoadLangMenu()
        Dim menu As New List(Of stLangMenu)
        CurrentLang = 0
        If File.Exists(MenuFile) Then
            For Each line As String In File.ReadAllLines(MenuFile, Encoding.UTF8)
                Dim i As Integer = line.IndexOf("="c)
                If i <= 0 Then Continue For
                If line.Substring(0, i).Trim = "CurrentLang" Then
                    Integer.TryParse(line.Substring(i + 1).Trim, CurrentLang)
                Else
                    menu.Add(New stLangMenu With {.DisplayName = line.Substring(0, i).Trim, .FileName = line.Substring(i + 1).Trim})
                End If
            Next
        End If
        If menu.Count = 0 Then menu.Add(New stLangMenu With {.DisplayName = "English", .FileName = "English.lng"})
        LangMenu = menu.ToArray
        If CurrentLang < 0 OrElse CurrentLang >= LangMenu.Length Then CurrentLang = 0
    End Sub

    Public Sub SaveLangMenu()
        Dim lines As New List(Of String)
        lines.Add("CurrentLang=" & CurrentLang)
        For Each m As stLangMenu In LangMenu
            lines.Add(m.DisplayName & "=" & m.FileName)
        Next
        Directory.CreateDirectory(_LangPath)
        File.WriteAllLines(MenuFile, lines.ToArray, Encoding.UTF8)
    End Sub

    ''' <summary>Reads the current language's file; a missing file holds no texts.</summary>
    Public Sub LoadLangFile()
        _Texts = ReadLangFile(LangFile)
    End Sub

    ''' <summary>Sets the texts the current language file holds for frm and the controls on it.</summary>
    Public Sub LoadLang(ByVal frm As Control)
        Dim sec As Dictionary(Of String, String) = Nothing
        If Not _Texts.TryGetValue(frm.GetType.Name, sec) Then sec = New Dictionary(Of String, String)
        Dim items As List(Of KeyValuePair(Of String, Object)) = TextItems(frm)
        items.Insert(0, New KeyValuePair(Of String, Object)("$this", frm))
        For Each item As KeyValuePair(Of String, Object) In items
            Dim txt As String = Nothing
            Dim col As DataGridViewColumn = TryCast(item.Value, DataGridViewColumn)
            Dim cur As String = If(IsNothing(col), CType(item.Value, Control).Text, col.HeaderText)
            ' A text the file doesn't hold goes back to the control's own (designer) text.
            If sec.TryGetValue(item.Key, txt) Then
                _Original.GetValue(item.Value, Function(o) cur)
            ElseIf Not _Original.TryGetValue(item.Value, txt) Then
                Continue For
            End If
            If IsNothing(col) Then CType(item.Value, Control).Text = txt Else col.HeaderText = txt
        Next
    End Sub

    ''' <summary>Writes the texts of frms into the current language file.</summary>
    Public Sub ExportLangFile(ByVal frms As List(Of Control))
        Dim texts As Dictionary(Of String, Dictionary(Of String, String)) = ReadLangFile(LangFile)
        For Each frm As Control In frms
            Dim sec As New Dictionary(Of String, String)
            If frm.Text <> "" Then sec("$this") = frm.Text
            For Each item As KeyValuePair(Of String, Object) In TextItems(frm)
                Dim txt As String
                If TypeOf item.Value Is DataGridViewColumn Then
                    txt = CType(item.Value, DataGridViewColumn).HeaderText
                Else
                    txt = CType(item.Value, Control).Text
                End If
                If txt <> "" Then sec(item.Key) = txt
            Next
            texts(frm.GetType.Name) = sec
        Next

        Dim sb As New StringBuilder
        For Each s As KeyValuePair(Of String, Dictionary(Of String, String)) In texts
            sb.AppendLine("[" & s.Key & "]")
            For Each t As KeyValuePair(Of String, String) In s.Value
                sb.AppendLine(t.Key & "=" & t.Value.Replace("\", "\\").Replace(vbCrLf, "\n").Replace(vbLf, "\n"))
            Next
            sb.AppendLine()
        Next
        Directory.CreateDirectory(_LangPath)
        File.WriteAllText(LangFile, sb.ToString, Encoding.UTF8)
        _Texts = texts
    End Sub

    Private Shared Function ReadLangFile(ByVal FileName As String) As Dictionary(Of String, Dictionary(Of String, String))
        Dim texts As New Dictionary(Of String, Dictionary(Of String, String))
        If Not File.Exists(FileName) Then Return texts
        Dim sec As Dictionary(Of String, String) = Nothing
        For Each line As String In File.ReadAllLines(FileName, Encoding.UTF8)
            If line.StartsWith("[") AndAlso line.TrimEnd.EndsWith("]") Then
                sec = New Dictionary(Of String, String)
                texts(line.Trim.Trim("["c, "]"c)) = sec
            ElseIf Not IsNothing(sec) AndAlso line.IndexOf("="c) > 0 Then
                Dim i As Integer = line.IndexOf("="c)
                sec(line.Substring(0, i)) = Unescape(line.Substring(i + 1))
            End If
        Next
        Return texts
    End Function

    Private Shared Function Unescape(ByVal s As String) As String
        Dim sb As New StringBuilder
        Dim i As Integer = 0
        While i < s.Length
            If s(i) = "\"c AndAlso i + 1 < s.Length Then
                i += 1
                sb.Append(If(s(i) = "n"c, vbCrLf, s(i).ToString))
            Else
                sb.Append(s(i))
            End If
            i += 1
        End While
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The named controls under frm whose Text is wording (not input: text, list and number boxes are
    ''' left out), and the columns of its DataGridViews, by name.
    ''' </summary>
    Private Shared Function TextItems(ByVal frm As Control) As List(Of KeyValuePair(Of String, Object))
        Dim items As New List(Of KeyValuePair(Of String, Object))
        For Each c As Control In frm.Controls
            If c.Name = "" Then
            ElseIf TypeOf c Is DataGridView Then
                For Each col As DataGridViewColumn In CType(c, DataGridView).Columns
                    If col.Name <> "" Then items.Add(New KeyValuePair(Of String, Object)(col.Name, col))
                Next
            ElseIf Not (TypeOf c Is TextBoxBase OrElse TypeOf c Is ListControl OrElse TypeOf c Is UpDownBase OrElse _
                        TypeOf c Is DateTimePicker OrElse TypeOf c Is UserControl) Then
                items.Add(New KeyValuePair(Of String, Object)(c.Name, c))
            End If
            If Not TypeOf c Is UserControl Then items.AddRange(TextItems(c))
        Next
        Return items
    End Function

End Class
