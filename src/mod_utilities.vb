''' <summary>
''' Holds the updater's shared state and helpers: the fixed-length record layout used for
''' update.txt, a version reader and a digit extractor.
''' </summary>
Module mod_utilities
    Public ArtsPath As String
    Public downloadComplete As Boolean = False
    Public flagAlreadyDowload As Boolean
    Public isInstallUpdate As Boolean
    Public pathDownload As String
    Public urlDownloadTxt As String
    Public urlDownloadExe As String
    Public ownVersion As String
    Public internetVersion As String
    Public versioType As String
    Public exeFile As String
    Public programNameDownload As String
    Public savedFile As String

    ''' <summary>
    ''' The fixed lengths give every record the same size, 6 plus 255 characters, so Len of a record
    ''' serves as the random-file record length.
    ''' </summary>
    Public Structure registro
        <VBFixedString(6)>
        Public remember As String

        <VBFixedString(255)>
        Public path As String
    End Structure

    Public Function wathVersion(path As String) As String
        Dim nextLine As String
        If Dir(path, FileAttribute.Archive) = vbNullString Then
            Return ""
        End If

        Dim i = FreeFile()
        FileOpen(i, path, OpenMode.Input, , , i)
        nextLine = LineInput(i)
        FileClose(i)
        ' The first 8 characters are skipped: a line "Version 2.1.0" yields "2.1.0"; a missing
        ' file yields an empty string.
        Return Mid(nextLine, 9)
    End Function
    Public Function StripNumber(ByVal stdText As String) As String
        Dim chrText As String = ""
        Dim chrNumber As String = ""
        Dim i As Integer

        stdText = Trim(stdText)

        ' Keeps only the digits: " a1b2 " gives "12".
        For i = 1 To Len(stdText)
            If Not IsNumeric(Mid(stdText, i, 1)) Then
                chrText = chrText & Mid(stdText, i, 1)
            Else
                chrNumber = chrNumber & Mid(stdText, i, 1)
            End If
        Next
        Return chrNumber
    End Function
End Module
