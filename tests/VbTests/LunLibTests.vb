Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports lunLib

Public Class LunLibTests

    ' The host's window receives the Exit action the viewer sends, as basPublic.SendUserAction sends it.
    <Fact>
    Public Sub CopyDataDeliversExitActionToReceiverWindow()
        Using host As New Form
            Dim hWnd As IntPtr = host.Handle
            Dim folder As String = Path.Combine(clsAPI.CopyDataFolder, hWnd.ToString)
            If Directory.Exists(folder) Then Directory.Delete(folder, True)

            Dim info As New clsCopyDataInfo.stUserActionInfo
            info.AtmId = "ATM7"
            info.AtmName = "LOBBY"
            info.LogTime = Now
            info.LogType = clsCopyDataInfo.enumUserActionType.Exit
            Dim work() As Byte = clsSerialize.Serialize(info, clsSerialize.enumSerialType.Binary)
            clsAPI.SendCopyDataStruct(hWnd, clsAPI.enumWParam.NcrState, work)

            Dim files() As String = Directory.GetFiles(folder, "*.cds")
            Assert.Equal(1, files.Length)
            Assert.Contains("_" & CInt(clsAPI.enumWParam.NcrState) & "_", Path.GetFileName(files(0)))
            Dim got As clsCopyDataInfo.stUserActionInfo
            Using fs As FileStream = File.OpenRead(files(0))
                got = CType(New BinaryFormatter().Deserialize(fs), clsCopyDataInfo.stUserActionInfo)
            End Using
            Directory.Delete(folder, True)
            Assert.Equal(clsCopyDataInfo.enumUserActionType.Exit, got.LogType)
            Assert.Equal("ATM7", got.AtmId)
            Assert.Equal("LOBBY", got.AtmName)
        End Using
    End Sub

    Private Class frmLangSample
        Inherits Form
        Public lblLang As New Label With {.Name = "lblLang", .Text = "Language"}
        Public btnOk As New Button With {.Name = "btnOk", .Text = "OK" & vbCrLf & "Go"}
        Public txtName As New TextBox With {.Name = "txtName", .Text = "typed"}
        Public Sub New()
            Text = "Sample"
            Dim pnl As New Panel With {.Name = "pnl"}
            pnl.Controls.Add(btnOk)
            Controls.AddRange(New Control() {lblLang, pnl, txtName})
        End Sub
    End Class

    ' As ucVsdrNet does: the language tool exports the texts, a translated file is added to the menu file,
    ' picking it (cboLang) saves the menu, reloads the file and applies it; the choice is remembered.
    <Fact>
    Public Sub LanguageExportChooseApplyRoundTrip()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "LunLibTests.Lang." & Guid.NewGuid.ToString("N"))
        Try
            Dim ml As New clsMultiLang(dir)
            ml.LoadLangMenu()
            ml.LoadLangFile()
            Assert.Equal("English", ml.LangMenu(0).DisplayName)
            Using frm As New frmLangSample
                ml.ExportLangFile(New List(Of Control)(New Control() {frm}))
            End Using
            Dim english As String = File.ReadAllText(Path.Combine(dir, "English.lng"))
            Assert.DoesNotContain("typed", english)
            File.WriteAllText(Path.Combine(dir, "Cht.lng"), english.Replace("Language", "語言").Replace("OK\nGo", "確定\n走").Replace("=Sample", "=樣本"), Text.Encoding.UTF8)
            File.WriteAllText(Path.Combine(dir, "LangMenu.ini"), "CurrentLang=0" & vbCrLf & "English=English.lng" & vbCrLf & "中文=Cht.lng" & vbCrLf, Text.Encoding.UTF8)
            ml.LoadLangMenu()

            ml.CurrentLang = 1
            ml.SaveLangMenu()
            ml.LoadLangFile()
            Using frm As New frmLangSample
                ml.LoadLang(frm)
                Assert.Equal("語言", frm.lblLang.Text)
                Assert.Equal("確定" & vbCrLf & "走", frm.btnOk.Text)
                Assert.Equal("樣本", frm.Text)
                Assert.Equal("typed", frm.txtName.Text)

                ' Back to a language without a file: the designer texts return.
                File.Delete(Path.Combine(dir, "English.lng"))
                ml.CurrentLang = 0
                ml.LoadLangFile()
                ml.LoadLang(frm)
                Assert.Equal("Language", frm.lblLang.Text)
                Assert.Equal("Sample", frm.Text)
            End Using

            Dim again As New clsMultiLang(dir)
            again.LoadLangMenu()
            Assert.Equal(1, again.CurrentLang)
            Assert.Equal("中文", again.LangMenu(1).DisplayName)
        Finally
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
        End Try
    End Sub

    ' frmSetup3531 shows and reads an IP camera's address through IPAddr.
    <Fact>
    Public Sub IPTextBoxParsesIPv4Address()
        Using ipx As New IPTextBox
            ipx.IPAddr = "192.168.001.20"
            Assert.Equal("192.168.1.20", ipx.IPAddr)
            ipx.IPAddr = "192.168.1.256"
            Assert.Equal("", ipx.IPAddr)
            ipx.IPAddr = "10.0.0.1"
            ipx.IPAddr = "10.0.1"
            Assert.Equal("", ipx.IPAddr)
        End Using
    End Sub

End Class
