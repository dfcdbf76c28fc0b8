' Keeps two remote PowerShell sessions, one to a farm broker and one to a package management
' server, and fills a tree view from each. Form1_Load prepares the temp working folder, log path,
' default icon and starting size before any connection is made. MakeXAConn and MakeAppVConn follow
' the same order: dispose the old runspace, open a WS-Management runspace to the computer typed in
' a text box, bind a fresh PowerShell instance to it, then rebuild the tree. Each runspace and its
' PowerShell instance are public fields, so the tree builders and any other caller share the
' session opened by the most recent connect call.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Management.Automation
Imports System.Management.Automation.Runspaces

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a handle to the icon at nIconIndex inside the named executable, library or icon
    ''' file, using the ANSI entry point; each handle obtained this way is meant to be freed with
    ''' DestroyIcon below.
    ''' </summary>
    Public Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As Integer, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As Integer

    Public Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As Integer) As Integer
    ''' <summary>
    ''' Holds the activation state as text rather than a Boolean; Form1_Load sets it to "False"
    ''' before lic_check runs.
    ''' </summary>
    Public str_Activated As String
    ''' <summary>
    ''' These totals are declared without a type, so they are Object and are bound late.
    ''' </summary>
    Dim CTXTotalApps
    Dim CTXTotalWGroups
    Dim CTXTotalServers
    Dim AppVTotalPacks
    Dim AppVTotalApps
    Dim searchnode As String
    ''' <summary>
    ''' PowerShellHost is bound to xarunspace in MakeXAConn, and both are replaced on every
    ''' reconnect, so a reference kept from an earlier connect points at the disposed session.
    ''' </summary>
    Public PowerShellHost As PowerShell
    Public xarunspace As Runspace
    ''' <summary>
    ''' AppV_ps and avRunspace pair up the same way for the package server, set in MakeAppVConn.
    ''' </summary>
    Public AppV_ps As PowerShell
    Public avRunspace As Runspace
    ''' <summary>
    ''' Copied from the text box at connect time, so editing the box has no effect on the open
    ''' session until the next connect call.
    ''' </summary>
    Dim xabroker As String
    Dim AppVManagementServer As String
    Dim pscred As PSCredential
    Public tempfolder As String
    ''' <summary>
    ''' Subfolder XenAppVSync under the user's temp path, which also holds the log file.
    ''' </summary>
    Public tempwdir As String
    Dim str_logfile
    Dim AppVDownloadPath As String
    ''' <summary>
    ''' Base64 text of the form's own icon, captured at load.
    ''' </summary>
    Dim defaulticon As String
    Dim currenticon As String
    ''' <summary>
    ''' Form size at load; untyped, so Object. It is recorded before the resize handler is attached.
    ''' </summary>
    Dim CanvasWidth
    Dim CanvasHeight

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer-created controls; WithEvents lets handlers bind to them with Handles clauses.
    ''' </summary>
    Friend WithEvents Panel_CITRIX As System.Windows.Forms.Panel
    Friend WithEvents TreeView_XA6Farm As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel_APPV As System.Windows.Forms.Panel
    Friend WithEvents TreeView_AppV As System.Windows.Forms.TreeView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_APPVPROPS As System.Windows.Forms.Panel
    Friend WithEvents Label_APPVPROPS As System.Windows.Forms.Label
    Friend WithEvents Label_APPVPAckageID As System.Windows.Forms.Label
    Friend WithEvents Label_APPVVersionGUID As System.Windows.Forms.Label
    Friend WithEvents Label_APPVVersion As System.Windows.Forms.Label
    Friend WithEvents Label_APPVEnabled As System.Windows.Forms.Label
    Friend WithEvents Label_APPVPackageURL As System.Windows.Forms.Label
    Friend WithEvents Label_APPVPAckageGUID As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel_APPVTARGET As System.Windows.Forms.Panel
    Friend WithEvents Label_APPVTDESC As System.Windows.Forms.Label
    Friend WithEvents Label_APPVTENABLED As System.Windows.Forms.Label
    Friend WithEvents Label_APPVTWORKDIR As System.Windows.Forms.Label
    Friend WithEvents Label_APPVTARGS As System.Windows.Forms.Label
    Friend WithEvents Label_APPVTARGET As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label_APPVTICON As System.Windows.Forms.Label
    Friend WithEvents Panel_CITRIXAPP As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label_CTXPROPS As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button_Publish As System.Windows.Forms.Button
    Friend WithEvents TextBox_AppVMgmtSvr As System.Windows.Forms.TextBox
    Friend WithEvents Button_RefreshAppV As System.Windows.Forms.Button
    Friend WithEvents Button_SyncPack As System.Windows.Forms.Button
    Friend WithEvents Button_RefreshXenApp As System.Windows.Forms.Button
    Friend WithEvents TextBox_XenAppDC As System.Windows.Forms.TextBox
    Friend WithEvents Label_APPVTPROPS As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label_CTXAPPTYPE As System.Windows.Forms.Label
    Friend WithEvents Label_CTXAddToClientStartMenu As System.Windows.Forms.Label
    Friend WithEvents Label_CTXWORKDIR As System.Windows.Forms.Label
    Friend WithEvents Label_CTXCOmm As System.Windows.Forms.Label
    Friend WithEvents Label_CTXENABLED As System.Windows.Forms.Label
    Friend WithEvents Label_CTXClientFolder As System.Windows.Forms.Label
    Friend WithEvents Label_CTXBrName As System.Windows.Forms.Label
    Friend WithEvents Label_CTXAPPID As System.Windows.Forms.Label
    Friend WithEvents Label_CTXDESC As System.Windows.Forms.Label
    Friend WithEvents Label_CTXStartMenuFolder As System.Windows.Forms.Label
    Friend WithEvents Label_CTXAddToClientDesktop As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_XA6FARMApp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddServerWorkerGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveServerWorkerGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindAppVPackageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_XA6FARMRoot As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_CitrixInfo As System.Windows.Forms.Panel
    Friend WithEvents Label_CTXTotalWG As System.Windows.Forms.Label
    Friend WithEvents Label_CTXTotalServers As System.Windows.Forms.Label
    Friend WithEvents Label_CTXTotalApps As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label_CTXFarm As System.Windows.Forms.Label
    Friend WithEvents Panel_CITRIXSRV As System.Windows.Forms.Panel
    Friend WithEvents Label_CTXSRVId As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVSessCount As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVInstDate As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVEd As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVVer As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVLogons As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVEP As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVZone As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVLicSrv As System.Windows.Forms.Label
    Friend WithEvents Label_108 As System.Windows.Forms.Label
    Friend WithEvents Label_109 As System.Windows.Forms.Label
    Friend WithEvents Label_107 As System.Windows.Forms.Label
    Friend WithEvents Label_105 As System.Windows.Forms.Label
    Friend WithEvents Label_106 As System.Windows.Forms.Label
    Friend WithEvents Label_103 As System.Windows.Forms.Label
    Friend WithEvents Label_101 As System.Windows.Forms.Label
    Friend WithEvents Label_102 As System.Windows.Forms.Label
    Friend WithEvents Label_100 As System.Windows.Forms.Label
    Friend WithEvents Label_CTXSRVNAME As System.Windows.Forms.Label
    Friend WithEvents PanelCTXWorkerGroup As System.Windows.Forms.Panel
    Friend WithEvents Label_CTXWGDESC As System.Windows.Forms.Label
    Friend WithEvents Label_CTXWGID As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label_CTXWGNAME As System.Windows.Forms.Label
    Friend WithEvents PictureBox_appicon As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The ListBox_ prefixed fields are ListView controls, so their rows are ListViewItem objects
    ''' with columns, not plain list entries.
    ''' </summary>
    Friend WithEvents ListBox_CTXUsers As System.Windows.Forms.ListView
    Friend WithEvents ListBox_CTXWGOU As System.Windows.Forms.ListView
    Friend WithEvents ListBoxCTXSRVWG As System.Windows.Forms.ListView
    Friend WithEvents ListBox_SRVApps As System.Windows.Forms.ListView
    Friend WithEvents ListBox_CTXWGroups As System.Windows.Forms.ListView
    Friend WithEvents ListBox_AppVUsers As System.Windows.Forms.ListView
    Friend WithEvents ListBox_CTXSERVERS As System.Windows.Forms.ListView
    Friend WithEvents ListBox_CTXWGSERVERS As System.Windows.Forms.ListView
    Friend WithEvents ListBox_CTXWGGroups As System.Windows.Forms.ListView
    Friend WithEvents ListBox_CTXWGAPPS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_CTXTotalZones As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel_Appfolder As System.Windows.Forms.Panel
    Friend WithEvents ListView_Appfolder As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_CTXAppfolder As System.Windows.Forms.Label
    Friend WithEvents Panel_SRVFolder As System.Windows.Forms.Panel
    Friend WithEvents ListView_SRVFolder As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_CTXSRVFolder As System.Windows.Forms.Label
    Friend WithEvents Panel_WGFolder As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_CTXWGFolder As System.Windows.Forms.Label
    Friend WithEvents ContextMenu_MainWindow As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView_AppVCTXApps As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_About As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label_AppVTotalPacks As System.Windows.Forms.Label
    Friend WithEvents Label_AppVTotalApps As System.Windows.Forms.Label

    ''' <summary>
    ''' Sets the working folder, log file and default icon, then checks the licence. The resize
    ''' handler is attached only once the canvas size it divides by is set.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reset before lic_check so the form starts inactive whenever the check does not set this
        ' field.
        str_Activated = "False"
        ' GetTempPath returns a path ending in a separator, and Path.Combine joins it with the
        ' subfolder without doubling it.
        tempfolder = IO.Path.GetTempPath()
        tempwdir = IO.Path.Combine(tempfolder, "XenAppVSync")
        ' Built by plain concatenation, for example a temp path of C:\Temp\ gives
        ' C:\Temp\XenAppVSync\XenAppVSync.log.
        str_logfile = tempwdir & "\XenAppVSync.log"
        ' Called only after str_logfile and tempwdir are set, so it sees the final paths.
        LogFile()
        ' Taken before any icon is shown for a selected item, so the form's own icon is what is
        ' stored.
        defaulticon = ConvertToBase64String(Me.Icon)
        lic_check("")
        CanvasWidth = Me.Width
        CanvasHeight = Me.Height
        AddHandler SizeChanged, AddressOf Form1_SizeChanged
        ' FormClosing is attached at runtime here rather than through a Handles clause.
        AddHandler FormClosing, AddressOf Form1_FormClosing
    End Sub

    ''' <summary>
    ''' Opens a runspace on the farm server named in the text box and builds the farm tree. When the
    ''' server cannot be reached, buildCXtree tells the user and the label stays "Disconnected".
    ''' </summary>
    Public Sub MakeXAConn()
        ' The broker name is read once; TextBox_XenAppDC is not read again during this connection.
        xabroker = TextBox_XenAppDC.Text
        ' On the first call xarunspace is still Nothing, so Dispose throws a
        ' NullReferenceException that the empty Catch absorbs; on later calls it closes the
        ' previous session before the field is overwritten.
        Try
            xarunspace.Dispose()
        Catch ex As Exception
        End Try
        ' Reset before connecting so a failed attempt does not keep showing the previous farm
        ' name.
        Label_CTXFarm.Text = "Disconnected"
        xarunspace = RunspaceFactory.CreateRunspace(New WSManConnectionInfo With {.ComputerName = xabroker})
        Try
            ' A failed Open is only logged; execution still reaches buildCXtree with this runspace
            ' in its unopened state.
            xarunspace.Open()
        Catch ex As Exception
            Logit(ex.Message)
        End Try
        ' A new PowerShell instance is made on every connect and attached to the runspace just
        ' created, so commands run on the broker named above.
        PowerShellHost = PowerShell.Create()
        PowerShellHost.Runspace = xarunspace
        buildCXtree()
        ' The label takes the text of the first root node; if the tree came back empty it keeps
        ' "Disconnected".
        If TreeView_XA6Farm.Nodes.Count > 0 Then Label_CTXFarm.Text = TreeView_XA6Farm.Nodes(0).Text
    End Sub

    ''' <summary>
    ''' Opens a runspace on the App-V management server named in the text box and builds the package
    ''' tree. buildappvtree skips a runspace that did not open, so that failure is told here.
    ''' </summary>
    Public Sub MakeAppVConn()
        ' Read once from the text box; later edits wait for the next call.
        AppVManagementServer = TextBox_AppVMgmtSvr.Text
        ' The same guard as in MakeXAConn: Dispose on a Nothing runspace throws on the first call
        ' and is ignored.
        Try
            avRunspace.Dispose()
        Catch ex As Exception
        End Try
        Label_appvsrvr.Text = "Disconnected"
        ' The same WS-Management defaults apply, so the package server must accept remoting on the
        ' default port under the current user's credentials.
        avRunspace = RunspaceFactory.CreateRunspace(New WSManConnectionInfo With {.ComputerName = AppVManagementServer})
        Try
            avRunspace.Open()
        Catch ex As Exception
            ' Clearing the tree on failure stops packages from a previous server appearing as if
            ' they came from the newly typed one.
            TreeView_AppV.Nodes.Clear()
            MsgBox("Unable to access App-V packages. Check if you are connected to the correct server and that you are an App-V Administrator.")
            Logit("Unable to access App-V packages. " & ex.Message)
        End Try
        ' Built even when Open failed, so AppV_ps is never Nothing after this method runs.
        AppV_ps = PowerShell.Create()
        AppV_ps.Runspace = avRunspace
        buildappvtree()
        ' Unlike the farm label, this shows the server name as typed, not a node's text, and only
        ' when the tree holds at least one node.
        If TreeView_AppV.Nodes.Count > 0 Then Label_appvsrvr.Text = AppVManagementServer
    End Sub

End Class
