Imports System.Net
Imports System.IO
''' <summary>
''' Reads the install folder from the first line of an uninstall settings file, downloads the remote
''' history file into a temp subfolder and compares its version with the local one. A newer remote
''' version gives "Install" when the installer path in record 1 of update.txt still exists and "New"
''' otherwise; an equal or older one gives "UpToDate". The result reaches the updates form through
''' shared module variables.
''' </summary>
Module mainModule
    Sub Main()
        Try
            Dim objWShell
            objWShell = CreateObject("WScript.Shell")
            Dim pathFile As String = objWShell.ExpandEnvironmentStrings("%PROGRAMFILES(X86)%")
            Dim pathFile1 As String = objWShell.ExpandEnvironmentStrings("%PROGRAMFILES%")
            ' When the X86 variable is undefined, as on 32-bit Windows, the string comes back
            ' unexpanded, so the plain Program Files folder is used instead.
            If pathFile = "%PROGRAMFILES(X86)%" Then pathFile = pathFile1

            Dim FILE_NAME As String = pathFile & "\corel\Inkseps Importer 1 Assets\InksepsImporterUninstall.ini"
            Dim TextLine As String

            Dim p = FreeFile()
            FileOpen(p, FILE_NAME, OpenMode.Input, , , p)
            TextLine = LineInput(p)
            ArtsPath = TextLine & "\"
            FileClose(p)
        Catch ex As Exception
            ' Every later path is built from ArtsPath, so a missing or unreadable settings file
            ' ends Main here.
            MsgBox(ex.Message)
            Return
        End Try

        Try
            If Not Directory.Exists(ArtsPath & "\temp") Then
                Directory.CreateDirectory(ArtsPath & "\temp")
            End If
            urlDownloadExe = "http://www.updates-host.example/updates/updates2017/inksep/"
            programNameDownload = "Inkseps Importer "
            exeFile = " Final.Exe"
            Dim wClient As New WebClient()
            wClient.Credentials = New NetworkCredential("YOUR_USERNAME", "YOUR_PASSWORD")
            wClient.DownloadFile(urlDownloadExe & "history.txt", ArtsPath & "\temp\history.txt")
            ownVersion = wathVersion(ArtsPath & "history.txt")
            internetVersion = wathVersion(ArtsPath & "\temp\history.txt")


            If ownVersion <> "" And internetVersion <> "" Then
                ' Version compares each part numerically, so "1.10" counts as newer than "1.9"; a
                ' malformed string throws and lands in the handler below.
                If New Version(ownVersion) < New Version(internetVersion) Then
                    Dim regArchivo As New registro
                    Dim reg As New registro
                    Dim i As Integer
                    i = FreeFile()

                    FileOpen(i, ArtsPath & "update.txt", OpenMode.Random, , , Len(reg))
                    Seek(i, 1)
                    FileGet(i, regArchivo, 1)


                    pathDownload = Trim(regArchivo.path)
                    If pathDownload <> "" Then
                        If Dir(pathDownload, FileAttribute.Archive) <> "" Then
                            flagAlreadyDowload = True
                            savedFile = pathDownload
                            versioType = "Install"
                        Else
                            ' The stored installer is gone, so the path is blanked while the
                            ' remember field is kept, and a fresh download is offered.
                            reg.path = " "
                            reg.remember = regArchivo.remember
                            FilePut(i, reg, 1)
                            flagAlreadyDowload = False
                        End If
                    End If

                    FileClose(i)
                    If flagAlreadyDowload = False Then
                        versioType = "New"
                    End If
                Else
                    versioType = "UpToDate"
                End If
            End If
            Dim frm As New frm_updates
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog(frm_updates)
        Catch ex As Exception
            Select Case ex.HResult
                Case "-2146233079"
                Case Else
                    MsgBox(ex.Message)
            End Select
        End Try
    End Sub
End Module
