' Stand-in for the remote PowerShell sessions that the program opens on a XenApp 6.5 farm server and on
' the App-V 5 management server. One process serves one runspace of stubs/System.Management.Automation:
' it opens a session on the real PowerShell engine that holds the farm's commands (XenAppCommands.vb)
' when its computer name is one of the farm's servers, or the App-V server's commands (AppVCommands.vb)
' when it is the App-V management server, and refuses any other name. Each pipeline it receives is
' built with the same AddScript, AddCommand, AddParameter and AddArgument calls and invoked for real.
Imports System.Management.Automation.Runspaces
Imports System.Text

Module Program

    Function Main(args As String()) As Integer
        Dim computer As String = Decode(args(0))
        Dim state As InitialSessionState = InitialSessionState.CreateDefault2()
        Dim served As Type = If(FarmCommand.Serves(computer), GetType(FarmCommand), If(AppVCommand.Serves(computer), GetType(AppVCommand), Nothing))
        If served Is Nothing Then
            Console.WriteLine("REFUSED")
            Return 1
        End If
        For Each command In served.Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(served) AndAlso Not t.IsAbstract)
            Dim name As CmdletAttribute = command.GetCustomAttributes(GetType(CmdletAttribute), False)(0)
            state.Commands.Add(New SessionStateCmdletEntry(name.VerbName & "-" & name.NounName, command, Nothing))
        Next

        Using space As Runspace = RunspaceFactory.CreateRunspace(state)
            space.Open()
            Console.WriteLine("READY")
            Dim shell As PowerShell = PowerShell.Create()
            shell.Runspace = space
            Do
                Dim line As String = Console.ReadLine()
                If line Is Nothing Then Exit Do
                Dim parts() As String = line.Split(" "c)
                Select Case parts(0)
                    Case "C"
                        If parts(1) = "S" Then shell.AddScript(Decode(parts(2))) Else shell.AddCommand(Decode(parts(2)))
                    Case "P"
                        If parts(1) = "-" Then shell.AddArgument(Decode(parts(2))) Else shell.AddParameter(Decode(parts(1)), Decode(parts(2)))
                    Case "I"
                        Try
                            For Each result As PSObject In shell.Invoke()
                                Send(result)
                            Next
                        Catch ex As Exception
                            Console.WriteLine("E " & Encode(ex.Message))
                        End Try
                        shell.Commands.Clear()
                        Console.WriteLine("D")
                        Console.Out.Flush()
                End Select
            Loop
        End Using
        Return 0
    End Function

    ''' <summary>Sends an output object with its own ToString and each readable property: String, Boolean,
    ''' Int32 and Byte() keep their types, anything else goes as its string form.</summary>
    Private Sub Send(result As PSObject)
        If result Is Nothing Then Return
        Console.WriteLine("O " & Encode(result.ToString()))
        For Each member As PSPropertyInfo In result.Properties
            Dim value As Object = Nothing
            Try
                value = member.Value
            Catch ex As Exception
            End Try
            If TypeOf value Is PSObject Then value = CType(value, PSObject).BaseObject
            Dim kind As String = "S"
            Dim text As String
            If value Is Nothing Then
                kind = "N" : text = "-"
            ElseIf TypeOf value Is Byte() Then
                kind = "Y" : text = Convert.ToBase64String(value)
            Else
                If TypeOf value Is Boolean Then kind = "B"
                If TypeOf value Is Integer Then kind = "I"
                text = Encode(value.ToString())
            End If
            Console.WriteLine("M " & Encode(member.Name) & " " & kind & " " & text)
        Next
    End Sub

    Private Function Encode(text As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
    End Function

    Private Function Decode(text As String) As String
        If text = "-" Then Return Nothing
        Return Encoding.UTF8.GetString(Convert.FromBase64String(text))
    End Function

End Module
