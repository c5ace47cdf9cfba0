''' <summary>
''' Scans a snapshot of running processes and reports whether any main executable path contains a
''' backslash followed by the given file name, compared case-insensitively.
''' </summary>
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
        Try
        For Each Me_Process As Process In p
            Dim sFound As String
            Try
                ' Processes whose main module cannot be read throw here, and the empty Catch skips
                ' them.
                Using oModule As ProcessModule = Me_Process.MainModule
                    sFound = oModule.FileName.ToLower
                End Using
                ' Example: "c:\apps\tool.exe" with "Tool.exe" finds "\tool.exe" at index 7, so it
                ' matches.
                If sFound.IndexOf("\" & sFilename.ToLower) > 0 Then
                    Return True
                End If
            Catch ex As Exception
            End Try
        Next
        Finally
            ' This still runs after the early Return and disposes every process in the snapshot.
            For Each oProcess As Process In p
                oProcess.Dispose()
            Next
        End Try
        Return False
    End Function


#End Region


End Module
