Imports System.ComponentModel
Imports System.Net
Imports System.IO


''' <summary>
''' Form that walks through an update: it shows one of four panels (up to date, new version offered,
''' downloading, ready to install), downloads the installer with a WebClient and keeps record 1 of
''' update.txt, which holds the saved installer path and the "remember" checkbox value.
''' </summary>
Public Class frm_updates
    Dim urlToDownload As String
    ''' <summary>
    ''' Raised by Load while it sets CheckBox1 from the stored value, so the CheckedChanged handler
    ''' skips rewriting the record it was just restored from.
    ''' </summary>
    Dim checkedFlag As Boolean
    ''' <summary>
    ''' Returns the first line of lang.ini under ArtsPath. When Dir finds no match it returns an
    ''' empty string, which VB treats as equal to Nothing, so the result is "".
    ''' </summary>
    Private Function readLang() As String
        Dim tmpLang As String
        If Dir(ArtsPath & "lang.ini", FileAttribute.Archive) = Nothing Then
            tmpLang = ""
        Else
            Dim ian As Integer
            ian = FreeFile()
            FileOpen(ian, ArtsPath & "lang.ini", OpenMode.Input, , , ian)
            tmpLang = LineInput(ian)
            FileClose(ian)
        End If
        Return tmpLang
    End Function

    Sub translateLang()
        ' Only the code "1034" swaps in the Spanish captions; any other value, including the empty
        ' result for a missing file, leaves the designer text.
        If readLang() = "1034" Then
            Me.CheckBox1.Text = "No buscar actualizaciones automáticamente al iniciar"
            Me.lblUptodate.Text = "TU PROGRAMA ESTÁ ACTUALIZADO"
            Me.lblYoualready.Text = "Ya tiene la última versión de nuestro software instalada en su sistema." & vbCrLf & "No se requiere sincronización"
            Me.lb_install.Text = "INSTALAR NUEVA VERSION"
            Me.lbl_InstallNewVer.Text = "Ha descargado la última versión                 de este software y está listo para ser instalado" & vbCrLf & "¿Le gustaría instalarla ahora?" & vbCrLf & "(Le pediremos que guarde todos sus documentos abiertos no guardados y salga del software CorelDRAW)"
            Me.lblNewUpd.Text = "NUEVA ACTUALIZACION DISPONIBLE"
            Me.lbl_newUpdAv.Text = "Tu versión instalada es:" & vbCrLf & "              es la versión disponible para descargar." & vbCrLf & "¿Le gustaría comenzar a descargarla ahora?"
            Me.lblDonwload.Text = "DESCARGANDO ACTUALIZACION"
            Me.lbl_downloading.Text = "Espere hasta que la actualización se descargue por completo." & vbCrLf & "Una vez finalizado, solicitaremos las acciones de instalación."
            Me.Button2.Text = "CANCELAR"
            Me.Button3.Text = "CANCELAR"
            Me.Button5.Text = "CANCELAR"

        End If
    End Sub

    Private Sub frm_updates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        translateLang()
        Me.Size = New Size(490, 270)
        Me.StartPosition = FormStartPosition.CenterParent
        ' Centres by hand on the working area with integer division, e.g. a height of 1040 gives
        ' Top = 520 - 135 = 385.
        Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
        Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
        Me.Text = "Update " & programNameDownload
        Dim regUpd As registro
        Dim novoUpd As registro
        ' versioType picks the first panel; any other value leaves every panel as the designer set
        ' it.
        If versioType = "New" Then showPanel("New")
        If versioType = "Install" Then showPanel("Install")
        If versioType = "UpToDate" Then showPanel("UpToDate")
        Dim fr As Integer
        fr = FreeFile()
        ' Random mode with a record length of Len of the structure; this form only ever reads and
        ' writes record 1.
        FileOpen(fr, ArtsPath & "update.txt", OpenMode.Random, , , Len(regUpd))
        Seek(fr, 1)
        FileGet(fr, novoUpd, 1)
        ' The remember field holds the text "True" or "False", padded to the field width, hence
        ' the Trim. Setting Checked raises CheckedChanged, so checkedFlag is held True around the
        ' assignment.
        If "True" = Trim(novoUpd.remember) Then
            checkedFlag = True
            CheckBox1.Checked = True
            checkedFlag = False
        End If
        FileClose(fr)

    End Sub

    Private Sub frm_updates_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the form by any route sets downloadComplete, which the progress handler polls to
        ' cancel a running download and the completion handler reads as a cancel.
        downloadComplete = True
    End Sub
    ''' <summary>
    ''' Hides all four panels, then moves the requested one to the form's origin and shows it, so at
    ''' most one is visible; an unknown name leaves all hidden.
    ''' </summary>
    Private Sub showPanel(from As String)
        pn_DownloadUpdate.Visible = False
        pn_InstallVersion.Visible = False
        pn_newAvilable.Visible = False
        pn_updtodate.Visible = False
        Select Case from
            Case "Install"
                pn_InstallVersion.Top = 0
                pn_InstallVersion.Left = 0
                pn_InstallVersion.Visible = True
                lbl_latestVersion.Text = internetVersion
            Case "Download"
                pn_DownloadUpdate.Top = 0
                pn_DownloadUpdate.Left = 0
                pn_DownloadUpdate.Visible = True
            Case "New"
                pn_newAvilable.Top = 0
                pn_newAvilable.Left = 0
                pn_newAvilable.Visible = True
                lbl_CurrentVersion.Text = ownVersion
                lbl_newVersion.Text = internetVersion
            Case "UpToDate"
                pn_updtodate.Top = 0
                pn_updtodate.Left = 0
                pn_updtodate.Visible = True
        End Select
    End Sub

    Private Sub btn_okUpToDate_Click(sender As Object, e As EventArgs) Handles btn_okUpToDate.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Cleared so that a flag left over from an earlier close or cancel does not stop this
        ' download at its first progress event.
        downloadComplete = False

        ' Suggests only the last "/"-separated segment of the joined name, e.g. "x/Tool2.exe"
        ' becomes "Tool2.exe".
        SaveFileDialog1.FileName = (programNameDownload & internetVersion & exeFile).Split("/"c)((programNameDownload & internetVersion & exeFile).Split("/"c).Length - 1)

        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            savedFile = SaveFileDialog1.FileName
            showPanel("Download")
            Dim ClienteWeb As New WebClient

            AddHandler ClienteWeb.DownloadProgressChanged, AddressOf client_ProgressChanged
            AddHandler ClienteWeb.DownloadFileCompleted, AddressOf client_DownloadCompleted
            ' The URL uses the full joined name. DownloadFileAsync returns at once, and progress
            ' and completion arrive through the two handlers above.
            ClienteWeb.DownloadFileAsync(New Uri(urlDownloadExe & programNameDownload & internetVersion & exeFile), SaveFileDialog1.FileName)

        End If

    End Sub

    Private Sub client_ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Dim bytesIn As Double = e.BytesReceived
        Dim totalBytes As Double = e.TotalBytesToReceive
        ' E.g. 2,500,000 of 10,000,000 bytes gives 25; sizes use decimal megabytes, so the counter
        ' shows "2.5 MB".
        Dim percentage As Double = bytesIn / totalBytes * 100

        lbl_Total.Text = Math.Round(totalBytes / (1000 * 1000), 2) & " MB"
        lbl_counter.Text = Math.Round(bytesIn / (1000 * 1000), 2) & " MB"
        ' The bar is moved only when the server reported a total.
        If totalBytes > 0 Then ProgressBar1.Value = CInt(Math.Truncate(percentage))
        If downloadComplete = True Then
            ' sender is typed Object, so CancelAsync is a late-bound call on the WebClient that
            ' raised the event.
            sender.CancelAsync()
        End If
    End Sub
    Private Sub client_DownloadCompleted(sender As Object, e As AsyncCompletedEventArgs)
        Dim currentReg As registro, emptyReg As registro, nuevoReg As registro
        Dim fr As Integer

        ' Cancellation is checked before the error, so a cancelled download deletes the partial
        ' file rather than reporting an error; a real error returns to the "New" panel so the user
        ' can try again.
        If downloadComplete = True Then
            MessageBox.Show("Download Canceled")
            Kill(savedFile)
            Dir(savedFile, FileAttribute.Normal)
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            showPanel("New")
        Else


            ' On success record 1 is rewritten with the saved path, and the existing remember
            ' value is carried over unchanged.
            fr = FreeFile()
            FileOpen(fr, ArtsPath & "update.txt", OpenMode.Random, , , Len(emptyReg))
            Seek(fr, 1)
            FileGet(fr, currentReg, 1)
            nuevoReg.path = savedFile
            nuevoReg.remember = currentReg.remember
            FilePut(fr, nuevoReg, 1)
            FileClose(fr)
            showPanel("Install")
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        downloadComplete = True
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Running processes with this name are ended before the installer starts. If Process.Start
        ' throws, the message is shown and the form stays open with isInstallUpdate unchanged.
        Dim definedProcesses() As Process = Process.GetProcessesByName("CorelDRW")
        For Each Ipname As Process In definedProcesses
            Ipname.Kill()
        Next
        Try
            Process.Start(savedFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try
        isInstallUpdate = True
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Rewrites record 1 only when the stored remember text is blank (spaces or null characters
        ' only) or differs from the checkbox, so a repeated state causes no write.
        If checkedFlag = False Then
            Dim currentReg As registro, emptyReg As registro, nuevoReg As registro
            Dim fr As Integer
            Dim oldSettings As String
            fr = FreeFile()
            FileOpen(fr, ArtsPath & "update.txt", OpenMode.Random, , , Len(emptyReg))
            Seek(fr, 1)
            FileGet(fr, currentReg, 1)
            oldSettings = Trim(Replace(currentReg.remember, vbNullChar, ""))
            If oldSettings = "" Then
                ' A blank path is stored as a single space.
                nuevoReg.path = If(Trim(currentReg.path) = "", " ", currentReg.path)
                ' The Boolean is converted to the text "True" or "False", which is the form Load
                ' compares against.
                nuevoReg.remember = CheckBox1.Checked
                FilePut(fr, nuevoReg, 1)
            ElseIf CBool(oldSettings) <> CheckBox1.Checked Then
                nuevoReg.path = currentReg.path
                nuevoReg.remember = CheckBox1.Checked
                FilePut(fr, nuevoReg, 1)
            End If
            FileClose(fr)
        End If

    End Sub

    Private Sub frm_updates_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub
End Class
