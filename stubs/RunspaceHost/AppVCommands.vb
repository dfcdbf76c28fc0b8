' Stand-in for the App-V 5 management server's PowerShell commands (AppvPkgConverter/AppvServer module),
' with the parameters that src/ passes, over the server's data in appv.xml. Each package version's file
' lies in packages/, and PackageUrl is its file:// URL on this machine.

Public MustInherit Class AppVCommand
    Inherits PSCmdlet

    Protected Shared ReadOnly Property Server As XElement
        Get
            Return XDocument.Load(Path.Combine(AppContext.BaseDirectory, "appv.xml")).Root
        End Get
    End Property

    Public Shared Function Serves(computer As String) As Boolean
        Return String.Equals(Server.@ServerName, computer, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>The package versions that match the ids given, all of them for none.</summary>
    Protected Function Packages(packageId As String, versionId As String) As IEnumerable(Of XElement)
        Return Server.Elements("Package").Where(Function(p) (packageId Is Nothing OrElse String.Equals(p.@PackageGuid, packageId, StringComparison.OrdinalIgnoreCase)) AndAlso
            (versionId Is Nothing OrElse String.Equals(p.@VersionGuid, versionId, StringComparison.OrdinalIgnoreCase)))
    End Function
End Class

<Cmdlet(VerbsCommon.Get, "AppvServerPackage")>
Public Class GetAppvServerPackage
    Inherits AppVCommand
    <Parameter(Position:=0)> Public Property PackageId As String
    <Parameter> Public Property VersionId As String

    Protected Overrides Sub ProcessRecord()
        For Each package In Packages(PackageId, VersionId)
            Dim item As New PSObject
            For Each name In {"Id", "Name", "Description", "PackageGuid", "VersionGuid", "Version", "Enabled", "TimeChanged"}
                Dim value As Object = package.Attribute(name).Value
                If name = "Id" Then value = CInt(value)
                If name = "Enabled" Then value = CBool(value)
                item.Properties.Add(New PSNoteProperty(name, value))
            Next
            item.Properties.Add(New PSNoteProperty("PackageUrl", New Uri(Path.Combine(AppContext.BaseDirectory, "packages", package.@File)).AbsoluteUri))
            item.Properties.Add(New PSNoteProperty("Applications", package.Elements("Application").Select(Function(a) New PSObject(New With {.Id = a.@Id, .Name = a.@Name, .AppId = a.@AppId})).ToArray()))
            item.Properties.Add(New PSNoteProperty("Entitlements", package.Elements("Entitlement").Select(Function(e) New PSObject(New With {.GroupName = e.@GroupName})).ToArray()))
            WriteObject(item)
        Next
    End Sub
End Class

<Cmdlet(VerbsCommon.Get, "AppvServerPackageDeploymentConfiguration")>
Public Class GetAppvServerPackageDeploymentConfiguration
    Inherits AppVCommand
    <Parameter(Mandatory:=True)> Public Property PackageId As String
    <Parameter(Mandatory:=True)> Public Property VersionId As String

    ''' <summary>The package version's deployment configuration XML, with a Shortcut element for each shortcut.</summary>
    Protected Overrides Sub ProcessRecord()
        Dim package = Packages(PackageId, VersionId).FirstOrDefault()
        If package Is Nothing Then
            ThrowTerminatingError(New ErrorRecord(New ItemNotFoundException("Package " & PackageId & " version " & VersionId & " not found."), "NotFound", ErrorCategory.ObjectNotFound, Nothing))
        End If
        Dim config = <DeploymentConfiguration PackageId=<%= package.@PackageGuid %> DisplayName=<%= package.@Name %>>
                         <UserConfiguration>
                             <Subsystems>
                                 <Shortcuts Enabled="true">
                                     <Extensions>
                                         <%= From s In package.Elements("Shortcut") Select
                                             <Extension Category="AppV.Shortcut">
                                                 <Shortcut>
                                                     <%= From a In s.Attributes() Select New XElement(a.Name.LocalName, a.Value) %>
                                                 </Shortcut>
                                             </Extension> %>
                                     </Extensions>
                                 </Shortcuts>
                             </Subsystems>
                         </UserConfiguration>
                     </DeploymentConfiguration>
        WriteObject(config.ToString())
    End Sub
End Class
