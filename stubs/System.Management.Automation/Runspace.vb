' Stand-in for System.Management.Automation.Runspaces under Mono (see PowerShell.vb). Opening a runspace
' starts one stubs/RunspaceHost process for its computer name; requests and results go over its
' stdin and stdout, a line each, every text in base64. Disposing the runspace ends the process, and so
' does this program's exit, which closes the pipe the host reads.
Namespace System.Management.Automation.Runspaces

    ''' <summary>
    ''' Only None and Available exist here. The real enum also has Busy, AvailableForNestedCommand
    ''' and RemoteDebug.
    ''' </summary>
    Public Enum RunspaceAvailability
        None
        Available
    End Enum

    Public Class WSManConnectionInfo
        Public Property ComputerName As String
    End Class

    Public NotInheritable Class RunspaceFactory
        Public Shared Function CreateRunspace(connectionInfo As WSManConnectionInfo) As Runspace
            Return New Runspace(connectionInfo.ComputerName)
        End Function
    End Class

    Public Class Runspace
        Implements IDisposable

        Private ReadOnly computerName As String
        Private host As Process
        Public Property RunspaceAvailability As RunspaceAvailability

        Friend Sub New(computerName As String)
            Me.computerName = computerName
        End Sub

        ''' <summary>Fails, as an unreachable server does, when no stand-in serves the computer name.</summary>
        Public Sub Open()
            Dim start As New ProcessStartInfo("dotnet", """" & HostPath() & """ """ & Encode(computerName) & """") With {
                .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
            start.EnvironmentVariables("XENAPPVSYNC_STANDIN_DATA") = If(Environment.GetEnvironmentVariable("XENAPPVSYNC_STANDIN_DATA"),
                Path.Combine(Path.GetTempPath(), "xenappvsync-standin-" & Process.GetCurrentProcess().Id))
            host = Process.Start(start)
            Dim answer As String = host.StandardOutput.ReadLine()
            If answer <> "READY" Then
                Dispose()
                ' Any failed start of the host throws this plain RuntimeException with a
                ' name-resolution message. The real Open throws PSRemotingTransportException, a
                ' RuntimeException subclass, and words it by the actual cause.
                Throw New RuntimeException("Connecting to remote server " & computerName & " failed: the server name cannot be resolved.")
            End If
            RunspaceAvailability = RunspaceAvailability.Available
        End Sub

        Private Shared Function HostPath() As String
            Dim folder As String = Path.GetDirectoryName(GetType(Runspace).Assembly.Location)
            Do Until folder Is Nothing OrElse File.Exists(Path.Combine(folder, "stubs", "RunspaceHost", "bin", "RunspaceHost.dll"))
                folder = Path.GetDirectoryName(folder)
            Loop
            If folder Is Nothing Then Throw New FileNotFoundException("stubs/RunspaceHost is not built.")
            Return Path.Combine(folder, "stubs", "RunspaceHost", "bin", "RunspaceHost.dll")
        End Function

        Friend Function Run(commands As List(Of PSCommand.Command)) As Collection(Of PSObject)
            If RunspaceAvailability <> RunspaceAvailability.Available Then Throw New InvalidOperationException("The runspace is not open.")
            For Each item In commands
                host.StandardInput.WriteLine("C " & If(item.IsScript, "S ", "C ") & Encode(item.Text))
                For Each parameter In item.Parameters
                    host.StandardInput.WriteLine("P " & Encode(parameter.Key) & " " & Encode(If(parameter.Value Is Nothing, Nothing, parameter.Value.ToString)))
                Next
            Next
            host.StandardInput.WriteLine("I")
            host.StandardInput.Flush()

            Dim results As New Collection(Of PSObject)
            Dim failure As String = Nothing
            Do
                Dim line As String = host.StandardOutput.ReadLine()
                If line Is Nothing Then Throw New RuntimeException("The connection to " & computerName & " was closed.")
                Dim parts() As String = line.Split(" "c)
                Select Case parts(0)
                    Case "O" : results.Add(New PSObject(Decode(parts(1))))
                    Case "M" : results(results.Count - 1).Properties.Add(New PSPropertyInfo With {.Name = Decode(parts(1)), .Value = Typed(parts(2), parts(3))})
                    Case "E" : failure = Decode(parts(1))
                    Case "D" : Exit Do
                End Select
            Loop
            If failure IsNot Nothing Then Throw New RuntimeException(failure)
            Return results
        End Function

        Private Shared Function Typed(kind As String, text As String) As Object
            Select Case kind
                Case "B" : Return Boolean.Parse(Decode(text))
                Case "I" : Return Integer.Parse(Decode(text))
                Case "Y" : Return Convert.FromBase64String(text)
                Case "S" : Return Decode(text)
            End Select
            ' Kinds other than these four give Nothing here. Real remoting returns deserialized
            ' objects of many types.
            Return Nothing
        End Function

        Private Shared Function Encode(text As String) As String
            If text Is Nothing Then Return "-"
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
        End Function

        Private Shared Function Decode(text As String) As String
            If text = "-" Then Return Nothing
            Return Encoding.UTF8.GetString(Convert.FromBase64String(text))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            RunspaceAvailability = RunspaceAvailability.None
            If host Is Nothing Then Return
            Try
                host.StandardInput.Close()
                If Not host.WaitForExit(5000) Then host.Kill()
            Catch ex As Exception
            End Try
            host.Dispose()
            host = Nothing
        End Sub
    End Class

End Namespace
