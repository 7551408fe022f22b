' Reads a text config file line by line for an entry "[Key]=value", matching the bracketed key
' case-insensitively at line start, and returns the text after "=" from the first such line, or an
' empty string when the file is absent or nothing matches.
Imports System.IO
''' <summary>
''' Standard parse engine ASCII file
''' </summary>
Public Class ASCIIObject
    Public DisableMsgLevel As Integer
    ''' <summary>
    ''' Get value for one key from a standard cfg file
    ''' </summary>
    Public Function GetValue(ByVal iTextFile As String, ByVal IKey As String) As String
        Try
            Dim sTextLine As String = ""
            Dim retValue As String = ""
            Dim rowSI As Long
            If File.Exists(iTextFile) Then
                Dim sSR As New StreamReader(iTextFile)
                rowSI = 1
                While Not sSR.EndOfStream
                    sTextLine = sSR.ReadLine
                    rowSI += 1
                    ' Only the first key-length-plus-two characters are compared, so anything
                    ' after the closing bracket is ignored here.
                    If UCase(Left(sTextLine, IKey.Length + 2)) = "[" + UCase(IKey) + "]" Then
                        retValue = LTrim(sTextLine.Substring(IKey.Length + 2))
                        If Left(retValue, 1) = "=" Then
                            ' Only spaces before "=" are dropped; for "[Port] = 8080" the returned
                            ' value is " 8080", keeping its leading space.
                            retValue = Right(retValue, Len(retValue) - 1)
                            Exit While
                        End If
                    End If
                End While
                sSR.Close()
            End If
            Return retValue
        Catch ex As Exception
            If DisableMsgLevel > 0 Then
                MsgBox("Not found specified file", MsgBoxStyle.OkOnly, "Warning")
            End If
            Return ""
        End Try
    End Function
End Class
