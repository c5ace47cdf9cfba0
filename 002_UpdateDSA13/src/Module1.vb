Module Module1

#Region "Run Process"


    Public Enum eActionState
        DoNothing
        DoActivate
        DoClose
        DoKill
    End Enum

    Public Function IsAppRunning(ByVal sFilename As String) As Boolean
        Dim p() As Process = Process.GetProcesses
        For Each Me_Process As Process In p
            Dim sFound As String
            ' MainModule throws for processes this one cannot inspect, so those are skipped.
            Try
                sFound = Me_Process.MainModule.FileName.ToLower
                ' Case-insensitive match; the leading backslash stops "app.exe" matching
                ' "myapp.exe".
                If sFound.IndexOf("\" & sFilename.ToLower) > 0 Then
                    Return True
                End If
            Catch ex As Exception
            End Try
        Next
        Return False
    End Function


#End Region


End Module
