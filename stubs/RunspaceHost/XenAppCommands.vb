' Stand-in for the XenApp 6.5 farm's PowerShell commands (Citrix.XenApp.Commands), with the parameters
' that src/ passes, over the farm's data in farm.xml. The first session of a run copies farm.xml to
' the working folder that XENAPPVSYNC_STANDIN_DATA names; every change is saved there, so it lasts
' across reconnects for the run, and the tracked file is never written.
' An attribute of an element is a property; "True"/"False" and whole numbers keep Boolean and Int32.
' A name parameter matches the name (with wildcards) or the id that src/ passes in its place.

Public MustInherit Class FarmCommand
    Inherits PSCmdlet

    Protected Farm As XDocument

    Private Shared ReadOnly Property DataFile As String
        Get
            Dim folder As String = Environment.GetEnvironmentVariable("XENAPPVSYNC_STANDIN_DATA")
            Directory.CreateDirectory(folder)
            Dim working As String = Path.Combine(folder, "farm.xml")
            If Not File.Exists(working) Then File.Copy(Path.Combine(AppContext.BaseDirectory, "farm.xml"), working)
            Return working
        End Get
    End Property

    Public Shared Function Serves(computer As String) As Boolean
        Return XDocument.Load(DataFile).Root.Elements("Server").Any(Function(s) String.Equals(s.@ServerName, computer, StringComparison.OrdinalIgnoreCase))
    End Function

    Protected Overrides Sub BeginProcessing()
        Farm = XDocument.Load(DataFile)
    End Sub

    Protected Sub Save()
        Farm.Save(DataFile)
    End Sub

    ''' <summary>The elements of a kind whose name attribute matches the wildcard pattern, or whose id equals it.</summary>
    Protected Function Find(kind As String, pattern As String, nameAttribute As String, idAttribute As String) As IEnumerable(Of XElement)
        Dim name As New WildcardPattern(pattern, WildcardOptions.IgnoreCase)
        Return Farm.Root.Elements(kind).Where(Function(e) name.IsMatch(e.Attribute(nameAttribute).Value) OrElse e.Attribute(idAttribute).Value = pattern).ToList()
    End Function

    Protected Function Application(name As String) As XElement
        Dim found = Find("Application", name, "BrowserName", "ApplicationId").FirstOrDefault()
        If found Is Nothing Then Fail("Application " & name & " not found.")
        Return found
    End Function

    ''' <summary>The server's or worker group's own name, for a name or an id.</summary>
    Protected Function OwnName(kind As String, name As String) As String
        Dim found = Find(kind, name, kind & "Name", kind & "Id").FirstOrDefault()
        If found Is Nothing Then Fail(kind & " " & name & " not found.")
        Return found.Attribute(kind & "Name").Value
    End Function

    Protected Sub Fail(message As String)
        ThrowTerminatingError(New ErrorRecord(New ItemNotFoundException(message), "NotFound", ErrorCategory.ObjectNotFound, Nothing))
    End Sub

    Protected Sub NotFound(message As String)
        WriteError(New ErrorRecord(New ItemNotFoundException(message), "NotFound", ErrorCategory.ObjectNotFound, Nothing))
    End Sub

    ''' <summary>Writes each element as an object. With lists, each kind of child element becomes an array
    ''' named after it with an "s"; accounts become objects with an AccountDisplayName.</summary>
    Protected Sub Output(elements As IEnumerable(Of XElement), Optional lists As Boolean = False)
        For Each element In elements
            Dim item As New PSObject
            For Each attribute In element.Attributes()
                Dim value As Object = attribute.Value
                Dim number As Integer
                If value = "True" OrElse value = "False" Then value = Boolean.Parse(value)
                ' Attribute text becomes only a Boolean, an Int32 or a String. A property that the
                ' real cmdlets give as an enum, such as ApplicationType, arrives here as text.
                If Integer.TryParse(attribute.Value, number) Then value = number
                item.Properties.Add(New PSNoteProperty(attribute.Name.LocalName, value))
            Next
            If lists Then
                For Each kind In {"ServerName", "WorkerGroupName", "ServerGroup", "OU", "Account"}
                    Dim values = element.Elements(kind).Select(Function(e) e.Value).ToArray()
                    If kind = "Account" Then
                        ' Each account object has just these two properties, both set to the
                        ' stored text. Real XenApp account objects also carry the account's type
                        ' and authority.
                        item.Properties.Add(New PSNoteProperty("Accounts", values.Select(Function(a) New PSObject(New With {.AccountDisplayName = a, .AccountName = a})).ToArray()))
                    ElseIf element.Name = "Application" OrElse kind <> "WorkerGroupName" Then
                        item.Properties.Add(New PSNoteProperty(kind & "s", values))
                    End If
                Next
                If element.@EncodedIconData IsNot Nothing Then item.Properties.Add(New PSNoteProperty("IconData", Convert.FromBase64String(element.@EncodedIconData)))
            End If
            WriteObject(item)
        Next
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "XAFarm")>
Public Class GetXAFarm
    Inherits FarmCommand
    Protected Overrides Sub ProcessRecord()
        ' Only FarmName is set here. The real Get-XAFarm object carries the farm's other
        ' properties too.
        WriteObject(New PSObject(New With {.FarmName = Farm.Root.@FarmName}))
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "XAZone")>
Public Class GetXAZone
    Inherits FarmCommand
    Protected Overrides Sub ProcessRecord()
        Output(Farm.Root.Elements("Zone"))
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "XAFolder")>
Public Class GetXAFolder
    Inherits FarmCommand
    <Parameter(Position:=0)> Public Property FolderPath As String
    <Parameter> Public Property Recurse As SwitchParameter

    ''' <summary>No path: the three root folders. A path: the folders below it, all levels with -Recurse.</summary>
    Protected Overrides Sub ProcessRecord()
        If FolderPath Is Nothing Then
            Output({"Applications", "Servers", "WorkerGroups"}.Select(Function(p) <Folder FolderPath=<%= p %>/>))
        Else
            Output(Farm.Root.Elements("Folder").Where(Function(f) f.@FolderPath.StartsWith(FolderPath & "/", StringComparison.OrdinalIgnoreCase) AndAlso
                (Recurse.IsPresent OrElse Not f.@FolderPath.Substring(FolderPath.Length + 1).Contains("/"))))
        End If
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "XAServer")>
Public Class GetXAServer
    Inherits FarmCommand
    <Parameter(Position:=0)> Public Property ServerName As String
    <Parameter> Public Property FolderPath As String

    Protected Overrides Sub ProcessRecord()
        Dim servers = If(ServerName Is Nothing, Farm.Root.Elements("Server"), Find("Server", ServerName, "ServerName", "ServerId"))
        If Not servers.Any() Then NotFound("Server " & ServerName & " not found.")
        Output(servers.Where(Function(s) FolderPath Is Nothing OrElse s.@FolderPath = FolderPath))
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "XAWorkerGroup")>
Public Class GetXAWorkerGroup
    Inherits FarmCommand
    <Parameter(Position:=0)> Public Property WorkerGroupName As String
    <Parameter> Public Property ServerName As String
    <Parameter> Public Property FolderPath As String

    Protected Overrides Sub ProcessRecord()
        Dim groups = If(WorkerGroupName Is Nothing, Farm.Root.Elements("WorkerGroup"), Find("WorkerGroup", WorkerGroupName, "WorkerGroupName", "WorkerGroupId"))
        If Not groups.Any() Then NotFound("Worker group " & WorkerGroupName & " not found.")
        If ServerName IsNot Nothing Then
            Dim server As String = OwnName("Server", ServerName)
            groups = groups.Where(Function(g) g.Elements("ServerName").Any(Function(s) s.Value = server))
        End If
        Output(groups.Where(Function(g) FolderPath Is Nothing OrElse g.@FolderPath = FolderPath), True)
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "XAApplication")>
Public Class GetXAApplication
    Inherits FarmCommand
    <Parameter(Position:=0)> Public Property BrowserName As String
    <Parameter> Public Property ServerName As String
    <Parameter> Public Property WorkerGroupName As String
    <Parameter> Public Property FolderPath As String

    Protected Overrides Sub ProcessRecord()
        Dim apps = If(BrowserName Is Nothing, Farm.Root.Elements("Application"), Find("Application", BrowserName, "BrowserName", "ApplicationId"))
        If Not apps.Any() AndAlso Not WildcardPattern.ContainsWildcardCharacters(BrowserName) Then NotFound("Application " & BrowserName & " not found.")
        If ServerName IsNot Nothing Then
            Dim server As String = OwnName("Server", ServerName)
            apps = apps.Where(Function(a) a.Elements("ServerName").Any(Function(s) s.Value = server))
        End If
        If WorkerGroupName IsNot Nothing Then
            Dim group As String = OwnName("WorkerGroup", WorkerGroupName)
            apps = apps.Where(Function(a) a.Elements("WorkerGroupName").Any(Function(g) g.Value = group))
        End If
        Output(apps.Where(Function(a) FolderPath Is Nothing OrElse a.@FolderPath = FolderPath))
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "XAApplicationReport")>
Public Class GetXAApplicationReport
    Inherits FarmCommand
    <Parameter(Position:=0, Mandatory:=True)> Public Property BrowserName As String

    Protected Overrides Sub ProcessRecord()
        Dim apps = Find("Application", BrowserName, "BrowserName", "ApplicationId")
        If Not apps.Any() Then NotFound("Application " & BrowserName & " not found.")
        Output(apps, True)
    End Sub
End Class

<Cmdlet(VerbsCommon.[New], "XAApplication")>
Public Class NewXAApplication
    Inherits FarmCommand
    ''' <summary>
    ''' ApplicationType binds as plain text here, so any value is stored. The real cmdlet's enum
    ''' parameter rejects an unknown type at binding. The real cmdlet also takes servers, worker
    ''' groups and accounts; here they can only be added afterwards with the Add- commands.
    ''' </summary>
    <Parameter(Mandatory:=True)> Public Property ApplicationType As String
    <Parameter(Mandatory:=True)> Public Property DisplayName As String
    <Parameter> Public Property BrowserName As String
    <Parameter> Public Property Enabled As Boolean
    <Parameter> Public Property CommandLineExecutable As String
    <Parameter> Public Property WorkingDirectory As String = ""
    <Parameter> Public Property Description As String
    <Parameter> Public Property FolderPath As String = "Applications"
    <Parameter> Public Property EncodedIconData As String
    <Parameter> Public Property ClientFolder As String = ""
    <Parameter> Public Property AddToClientStartMenu As Boolean
    <Parameter> Public Property StartMenuFolder As String = ""
    <Parameter> Public Property AddToClientDesktop As Boolean
    <Parameter> Public Property AudioType As String = "None"
    <Parameter> Public Property AudioRequired As Boolean
    <Parameter> Public Property EncryptionLevel As String = "Basic"
    <Parameter> Public Property EncryptionRequired As Boolean
    <Parameter> Public Property WaitOnPrinterCreation As Boolean
    <Parameter> Public Property SslConnectionEnabled As Boolean
    <Parameter> Public Property HideWhenDisabled As Boolean
    <Parameter> Public Property ColorDepth As String
    <Parameter> Public Property WindowType As String

    ''' <summary>Stores every value given, with the next free ApplicationId, and returns the new application.</summary>
    Protected Overrides Sub ProcessRecord()
        If FolderPath <> "Applications" AndAlso Not Farm.Root.Elements("Folder").Any(Function(f) f.@FolderPath = FolderPath) Then Fail("Folder " & FolderPath & " not found.")
        Dim id As Integer = Farm.Root.Elements("Application").Select(Function(a) CInt(a.@ApplicationId)).DefaultIfEmpty(100).Max() + 1
        Dim app As New XElement("Application", New XAttribute("ApplicationId", id))
        For Each p In Me.GetType().GetProperties().Where(Function(x) x.DeclaringType Is Me.GetType())
            Dim value As Object = p.GetValue(Me)
            app.SetAttributeValue(p.Name, If(value Is Nothing, Nothing, value.ToString()))
        Next
        Farm.Root.Add(app)
        Save()
        Output({app})
    End Sub
End Class

<Cmdlet(VerbsCommon.Set, "XAApplication")>
Public Class SetXAApplication
    Inherits FarmCommand
    <Parameter(Position:=0, Mandatory:=True)> Public Property BrowserName As String
    <Parameter> Public Property Enabled As Boolean
    ''' <summary>
    ''' Only Enabled and Description can be changed here. The real Set-XAApplication accepts the
    ''' application's other settings as well.
    ''' </summary>
    <Parameter> Public Property Description As String

    Protected Overrides Sub ProcessRecord()
        Dim app = Application(BrowserName)
        If MyInvocation.BoundParameters.ContainsKey("Enabled") Then app.SetAttributeValue("Enabled", Enabled.ToString())
        If Description IsNot Nothing Then app.SetAttributeValue("Description", Description)
        Save()
    End Sub
End Class

<Cmdlet(VerbsCommon.Remove, "XAApplication")>
Public Class RemoveXAApplication
    Inherits FarmCommand
    <Parameter(Position:=0, Mandatory:=True)> Public Property BrowserName As String

    Protected Overrides Sub ProcessRecord()
        Application(BrowserName).Remove()
        Save()
    End Sub
End Class

''' <summary>Adds or removes the named servers, worker groups or accounts of an application.</summary>
Public MustInherit Class ApplicationListCommand
    Inherits FarmCommand
    <Parameter(Position:=0, Mandatory:=True)> Public Property BrowserName As String

    Protected Sub Change(kind As String, names As String(), add As Boolean)
        Dim app = Application(BrowserName)
        For Each name In names
            If kind <> "Account" Then name = OwnName(kind, name)
            Dim own = app.Elements(kind & If(kind = "Account", "", "Name")).Where(Function(e) String.Equals(e.Value, name, StringComparison.OrdinalIgnoreCase)).ToList()
            If add AndAlso own.Count = 0 Then app.Add(New XElement(kind & If(kind = "Account", "", "Name"), name))
            If Not add Then own.ForEach(Sub(e) e.Remove())
        Next
        Save()
    End Sub
End Class

<Cmdlet(VerbsCommon.Add, "XAApplicationServer")>
Public Class AddXAApplicationServer
    Inherits ApplicationListCommand
    <Parameter(Mandatory:=True)> Public Property ServerNames As String()
    Protected Overrides Sub ProcessRecord()
        Change("Server", ServerNames, True)
    End Sub
End Class

<Cmdlet(VerbsCommon.Remove, "XAApplicationServer")>
Public Class RemoveXAApplicationServer
    Inherits ApplicationListCommand
    <Parameter(Mandatory:=True)> Public Property ServerNames As String()
    Protected Overrides Sub ProcessRecord()
        Change("Server", ServerNames, False)
    End Sub
End Class

<Cmdlet(VerbsCommon.Add, "XAApplicationWorkerGroup")>
Public Class AddXAApplicationWorkerGroup
    Inherits ApplicationListCommand
    <Parameter(Mandatory:=True)> Public Property WorkerGroupNames As String()
    Protected Overrides Sub ProcessRecord()
        Change("WorkerGroup", WorkerGroupNames, True)
    End Sub
End Class

<Cmdlet(VerbsCommon.Remove, "XAApplicationWorkerGroup")>
Public Class RemoveXAApplicationWorkerGroup
    Inherits ApplicationListCommand
    <Parameter(Mandatory:=True)> Public Property WorkerGroupNames As String()
    Protected Overrides Sub ProcessRecord()
        Change("WorkerGroup", WorkerGroupNames, False)
    End Sub
End Class

<Cmdlet(VerbsCommon.Add, "XAApplicationAccount")>
Public Class AddXAApplicationAccount
    Inherits ApplicationListCommand
    <Parameter(Mandatory:=True)> Public Property Accounts As String()
    Protected Overrides Sub ProcessRecord()
        Change("Account", Accounts, True)
    End Sub
End Class

<Cmdlet(VerbsCommon.Remove, "XAApplicationAccount")>
Public Class RemoveXAApplicationAccount
    Inherits ApplicationListCommand
    <Parameter(Mandatory:=True)> Public Property Accounts As String()
    Protected Overrides Sub ProcessRecord()
        Change("Account", Accounts, False)
    End Sub
End Class
