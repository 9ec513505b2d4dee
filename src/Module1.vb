Module Module1
    ' Set by Form1_Load; the data folder that holds the extracted template.
    Public strProgramDataFolder As String

    Public Sub KillApp()
        End
    End Sub

    Public Sub WriteToFile(ByVal strFilename As String, ByVal blnAppend As Boolean, ByVal strText As String, ByVal blnNewLine As Boolean)
        Using objWriter As New StreamWriter(strFilename, blnAppend)
            If blnNewLine = True Then
                objWriter.WriteLine(strText)
            Else
                objWriter.Write(strText)
            End If
        End Using
    End Sub
End Module
