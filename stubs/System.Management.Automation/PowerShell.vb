' Stand-in for System.Management.Automation, the PowerShell hosting API, for Mono, where the real one
' cannot load. It runs no PowerShell itself: Invoke sends the queued commands to the runspace's host
' process (stubs/RunspaceHost), which runs them on the real PowerShell engine, and rebuilds the objects
' that come back. Only the members that src/ calls are here.
Namespace System.Management.Automation

    Public Class PowerShell
        Public ReadOnly Property Commands As New PSCommand
        Public Property Runspace As Runspaces.Runspace

        Public Shared Function Create() As PowerShell
            Return New PowerShell
        End Function

        Public Function AddScript(script As String) As PowerShell
            Commands.List.Add(New PSCommand.Command With {.IsScript = True, .Text = script})
            Return Me
        End Function

        Public Function AddCommand(cmdlet As String) As PowerShell
            Commands.List.Add(New PSCommand.Command With {.Text = cmdlet})
            Return Me
        End Function

        Public Function AddParameter(parameterName As String, value As Object) As PowerShell
            Commands.List(Commands.List.Count - 1).Parameters.Add(New KeyValuePair(Of String, Object)(parameterName, value))
            Return Me
        End Function

        Public Function AddArgument(value As Object) As PowerShell
            Return AddParameter(Nothing, value)
        End Function

        ''' <summary>Runs the queued pipeline in the runspace's host process; a terminating error there throws here.</summary>
        Public Function Invoke() As Collection(Of PSObject)
            Return Runspace.Run(Commands.List)
        End Function
    End Class

    Public Class PSCommand
        Friend ReadOnly List As New List(Of Command)

        Public Sub Clear()
            List.Clear()
        End Sub

        Friend Class Command
            Public IsScript As Boolean
            Public Text As String
            Public ReadOnly Parameters As New List(Of KeyValuePair(Of String, Object))
        End Class
    End Class

    Public Class PSObject
        Private ReadOnly text As String
        Public ReadOnly Property Properties As New PSMemberInfoCollection(Of PSPropertyInfo)

        Friend Sub New(text As String)
            Me.text = text
        End Sub

        Public ReadOnly Property Members As PSMemberInfoCollection(Of PSMemberInfo)
            Get
                Dim all As New PSMemberInfoCollection(Of PSMemberInfo)
                all.AddRange(Properties)
                Return all
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return text
        End Function
    End Class

    ''' <summary>Members are found by name ignoring case, as in PowerShell; a missing one gives Nothing.</summary>
    Public Class PSMemberInfoCollection(Of T As PSMemberInfo)
        Inherits List(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Find(Function(m) String.Equals(m.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public MustInherit Class PSMemberInfo
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class PSPropertyInfo
        Inherits PSMemberInfo
    End Class

    Public Class PSCredential
    End Class

    Public Class RuntimeException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace

Namespace System.Management.Automation.Language
    Public NotInheritable Class CodeGeneration
        ''' <summary>Doubles each single quote character, plain or typographic, so the text can stand between single quotes.</summary>
        Public Shared Function EscapeSingleQuotedStringContent(value As String) As String
            Dim sb As New StringBuilder()
            For Each ch As Char In value
                If "'‘’‚‛".IndexOf(ch) >= 0 Then sb.Append(ch)
                sb.Append(ch)
            Next
            Return sb.ToString
        End Function
    End Class
End Namespace
