''' <summary>
''' Splits Windows-style paths at backslashes and shortens long paths for display. FileName scans
''' from the right, Pathname takes what precedes the file name, and ScaleFullPath uses both to keep
''' the leading segments before "\...\" and the file name.
''' </summary>
Public Class DiskObject

    Public Function FileName(full_name As String) As String
        Dim i As Long
        Dim j As Long
        Dim nome As String = ""
        Dim stringa As String = ""
        Dim carattere As String = ""

        ' si cermca la prima occorrenza della Stringa \
        'cosi dove si incontra la prima si torna indietro
        'da destra verso sinistra ed allora si tagliano i caratteri

        FileName = ""
        nome = ""
        stringa = ""
        carattere = ""

        If full_name = "" Then Exit Function
        j = Len(full_name)
        ' Walks backwards, so the result is everything after the last "\", or the whole string
        ' when none is present; "/" is not a separator.
        For i = j To 1 Step -1
            carattere = Mid(full_name, i, 1)
            If carattere <> "\" Then
                nome = carattere & nome
            Else
                Exit For
            End If
        Next i
        FileName = nome
    End Function
    Public Function Pathname(ByVal full_name As String) As String
        If full_name = "" Then
            Pathname = ""
            Exit Function
        End If

        If InStr(1, full_name, "\") = 0 Then
            Pathname = ""
            Exit Function
        End If

        Dim ord_file As String
        ord_file = Me.FileName(full_name)
        ' For "C:\a\b.txt" the file name has 5 characters, so 10-5-1 leaves "C:\a" without the
        ' trailing backslash.
        Pathname = Mid(full_name, 1, Math.Abs(Len(full_name) - Len(ord_file) - 1))
    End Function
    Public Function ScaleFullPath(ByVal inFullPath As String, Optional ByVal MaxLen As Long = 0) As String
        Dim inFileName As String = FileName(inFullPath)
        Dim expLen As Long
        If MaxLen < Len(inFileName) Then
            expLen = Len(inFileName)
        Else
            expLen = MaxLen
        End If
        Dim fullPath As String = Trim(inFullPath)
        Dim pathPart As String = Pathname(inFullPath)
        Dim incrPos As Integer

        ' A UNC path's two leading backslashes are skipped so they are not counted, keeping the
        ' server and share names.
        If Left(fullPath, 2) = "\\" Then
            incrPos = 3
        Else
            incrPos = 1
        End If
        Dim cntBS As Long = 0
        Dim outPath As String = ""
        If pathPart = "" Then Return fullPath
        For i As Long = incrPos To Len(pathPart)
            If Mid(fullPath, i, 1) = "\" Then
                cntBS += 1
                ' Stops at the second separator; for "C:\dir\sub\f.txt" outPath becomes "C:\dir"
                ' and the result is "C:\dir\...\f.txt".
                If cntBS > 1 Then Exit For
            Else
                outPath = Left(fullPath, i)
            End If
        Next
        ' A path such as "C:\dir\f.txt", with nothing between the kept prefix and the file name,
        ' is returned unchanged.
        If (outPath + "\" + inFileName) = fullPath Then Return fullPath
        Return outPath + "\...\" + inFileName
    End Function
End Class
