' Stand-in for Microsoft.WindowsAPICodePack (ExplorerBrowser, ShellObject, KnownFolders, the navigation
' log and its events). The Windows shell's explorer view is a host program that no registry serves and
' no Linux machine has, so this is a plain control that lets the program's code run: it lists the current
' folder's subfolders and files, opens a folder on double-click, keeps a navigation log, raises the
' navigation, items and selection events, and starts a file drag of the selected files.
Imports System.IO

Namespace Microsoft.WindowsAPICodePack.Shell

    ''' <summary>A file or folder: ParsingName is its full path, Name its display name.</summary>
    Public Class ShellObject
        Public Sub New(parsingName As String)
            Me.ParsingName = parsingName
        End Sub

        Public ReadOnly Property ParsingName As String

        Public Overridable ReadOnly Property Name As String
            Get
                ' Name is the last path segment, or the whole path for a root. The library gives
                ' the shell's display name instead, which can differ, for example when file
                ' extensions are hidden.
                Dim n As String = Path.GetFileName(ParsingName.TrimEnd(Path.DirectorySeparatorChar))
                Return If(String.IsNullOrEmpty(n), ParsingName, n)
            End Get
        End Property
    End Class

    Public Class ShellFileSystemFolder
        Inherits ShellObject

        Public Sub New(path As String)
            MyBase.New(path)
        End Sub

        ''' <summary>
        ''' The path is taken without any check. The library's FromFolderPath throws
        ''' DirectoryNotFoundException when the folder does not exist.
        ''' </summary>
        Public Shared Function FromFolderPath(path As String) As ShellFileSystemFolder
            Return New ShellFileSystemFolder(path)
        End Function
    End Class

    Public Interface IKnownFolder
        ReadOnly Property CanonicalName As String
    End Interface

    Public Class FileSystemKnownFolder
        Inherits ShellFileSystemFolder
        Implements IKnownFolder

        ''' <summary>The folder on this machine; the home folder where it has none (no Desktop folder).</summary>
        Public Sub New(canonicalName As String, folder As Environment.SpecialFolder)
            ' Where this machine has no such folder, the home folder stands in. The library's
            ' Desktop is always the shell's own desktop folder.
            MyBase.New(If(Directory.Exists(Environment.GetFolderPath(folder)), Environment.GetFolderPath(folder), Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)))
            Me.CanonicalName = canonicalName
        End Sub

        Public ReadOnly Property CanonicalName As String Implements IKnownFolder.CanonicalName
    End Class

    Public NotInheritable Class KnownFolders
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Desktop As IKnownFolder
            Get
                Return New FileSystemKnownFolder("Desktop", Environment.SpecialFolder.Desktop)
            End Get
        End Property

        Public Shared ReadOnly Property All As IList(Of IKnownFolder)
            Get
                ' Only these three entries are listed. The library's All enumerates every known
                ' folder registered on the machine.
                Return New List(Of IKnownFolder) From {
                    Desktop,
                    New FileSystemKnownFolder("Personal", Environment.SpecialFolder.Personal),
                    New FileSystemKnownFolder("Profile", Environment.SpecialFolder.UserProfile)}
            End Get
        End Property
    End Class

End Namespace

Namespace Microsoft.WindowsAPICodePack.Controls
    Public Enum ExplorerBrowserViewMode
        Auto
        Details
    End Enum

    Public Enum PaneVisibilityState
        DoNotCare
    End Enum

    Public Enum NavigationLogDirection
        Backward
        Forward
    End Enum

    Public Class ExplorerBrowserContentOptions
        ''' <summary>
        ''' ViewMode is never read, so the list always stays in details view. The library applies
        ''' the mode to the shell view.
        ''' </summary>
        Public Property ViewMode As ExplorerBrowserViewMode = ExplorerBrowserViewMode.Details
    End Class

    ''' <summary>
    ''' None of these settings is read, and no pane is ever shown. PaneVisibilityState holds only
    ''' DoNotCare here, while the library also has Hide and Show.
    ''' </summary>
    Public Class ExplorerBrowserPaneVisibility
        Public Property Navigation As PaneVisibilityState
        Public Property Details As PaneVisibilityState
        Public Property Preview As PaneVisibilityState
        Public Property Commands As PaneVisibilityState
        Public Property CommandsOrganize As PaneVisibilityState
        Public Property CommandsView As PaneVisibilityState
        Public Property AdvancedQuery As PaneVisibilityState
        Public Property Query As PaneVisibilityState
    End Class

    Public Class ExplorerBrowserNavigationOptions
        Public Property NavigateOnce As Boolean
        Public Property AlwaysNavigate As Boolean
        Public ReadOnly Property PaneVisibility As New ExplorerBrowserPaneVisibility
    End Class

    Public Class NavigationLogEventArgs
        Inherits EventArgs
        Public Property CanNavigateBackwardChanged As Boolean
        Public Property CanNavigateForwardChanged As Boolean
        Public Property LocationsChanged As Boolean
    End Class

    ''' <summary>
    ''' Only Cancel is carried. The library's class also gives PendingLocation, the folder about to
    ''' be shown.
    ''' </summary>
    Public Class NavigationPendingEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    Public Class NavigationCompleteEventArgs
        Inherits EventArgs
        Public Property NewLocation As Shell.ShellObject
    End Class

    ''' <summary>
    ''' No fields are carried. The library's class gives FailedLocation.
    ''' </summary>
    Public Class NavigationFailedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The folders visited, in order, and the one shown now.</summary>
    Public Class ExplorerBrowserNavigationLog
        Public Event NavigationLogChanged As EventHandler(Of NavigationLogEventArgs)
        Private ReadOnly locs As New List(Of Shell.ShellObject)

        Public ReadOnly Property Locations As IEnumerable(Of Shell.ShellObject)
            Get
                Return locs.AsReadOnly()
            End Get
        End Property

        Public Property CurrentLocationIndex As Integer = -1

        Public ReadOnly Property CanNavigateBackward As Boolean
            Get
                Return CurrentLocationIndex > 0
            End Get
        End Property

        Public ReadOnly Property CanNavigateForward As Boolean
            Get
                Return CurrentLocationIndex >= 0 AndAlso CurrentLocationIndex < locs.Count - 1
            End Get
        End Property

        Friend Function Location(index As Integer) As Shell.ShellObject
            Return If(index >= 0 AndAlso index < locs.Count, locs(index), Nothing)
        End Function

        ''' <summary>A new location drops the entries after the current one and becomes current.</summary>
        Friend Sub Add(location As Shell.ShellObject)
            Dim back As Boolean = CanNavigateBackward, fwd As Boolean = CanNavigateForward
            If CurrentLocationIndex < locs.Count - 1 Then locs.RemoveRange(CurrentLocationIndex + 1, locs.Count - CurrentLocationIndex - 1)
            locs.Add(location)
            CurrentLocationIndex = locs.Count - 1
            Report(back, fwd, True)
        End Sub

        Friend Sub MoveTo(index As Integer)
            Dim back As Boolean = CanNavigateBackward, fwd As Boolean = CanNavigateForward
            CurrentLocationIndex = index
            Report(back, fwd, False)
        End Sub

        Private Sub Report(back As Boolean, fwd As Boolean, locationsChanged As Boolean)
            RaiseEvent NavigationLogChanged(Me, New NavigationLogEventArgs With {
                .CanNavigateBackwardChanged = back <> CanNavigateBackward,
                .CanNavigateForwardChanged = fwd <> CanNavigateForward,
                .LocationsChanged = locationsChanged})
        End Sub
    End Class

End Namespace

Namespace Microsoft.WindowsAPICodePack.Controls.WindowsForms

    ''' <summary>A folder view: subfolders and files of the current folder, with a navigation log.</summary>
    Public Class ExplorerBrowser
        Inherits UserControl

        Public Event NavigationPending As EventHandler(Of NavigationPendingEventArgs)
        Public Event NavigationComplete As EventHandler(Of NavigationCompleteEventArgs)
        Public Event NavigationFailed As EventHandler(Of NavigationFailedEventArgs)
        Public Event ItemsChanged As EventHandler
        Public Event SelectionChanged As EventHandler
        Public Event ViewEnumerationComplete As EventHandler

        Private ReadOnly folderView As New ListView With {.Dock = DockStyle.Fill, .View = System.Windows.Forms.View.Details, .FullRowSelect = True, .HideSelection = False}
        Private ReadOnly shown As New List(Of Shell.ShellObject)

        Public Sub New()
            folderView.Columns.Add("Name", 260)
            folderView.Columns.Add("Type", 90)
            folderView.Columns.Add("Modified", 140)
            Controls.Add(folderView)
            AddHandler folderView.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            AddHandler folderView.ItemActivate, AddressOf OpenSelected
            AddHandler folderView.ItemDrag, AddressOf DragSelected
        End Sub

        Public Property PropertyBagName As String
        Public ReadOnly Property ContentOptions As New ExplorerBrowserContentOptions
        Public ReadOnly Property NavigationOptions As New ExplorerBrowserNavigationOptions
        Public ReadOnly Property NavigationLog As New ExplorerBrowserNavigationLog

        Public ReadOnly Property Items As IList(Of Shell.ShellObject)
            Get
                Return shown.AsReadOnly()
            End Get
        End Property

        Public ReadOnly Property SelectedItems As IList(Of Shell.ShellObject)
            Get
                Return (From it As ListViewItem In folderView.SelectedItems Where shown.Contains(DirectCast(it.Tag, Shell.ShellObject)) Select DirectCast(it.Tag, Shell.ShellObject)).ToList().AsReadOnly()
            End Get
        End Property

        ''' <summary>Shows the folder and adds it to the navigation log.</summary>
        Public Sub Navigate(shellObject As Shell.ShellObject)
            If ShowFolder(shellObject) Then NavigationLog.Add(shellObject) : Completed(shellObject)
        End Sub

        Public Function NavigateLogLocation(direction As NavigationLogDirection) As Boolean
            Return NavigateLogLocation(NavigationLog.CurrentLocationIndex + If(direction = NavigationLogDirection.Backward, -1, 1))
        End Function

        Public Function NavigateLogLocation(navigationLogIndex As Integer) As Boolean
            Dim target As Shell.ShellObject = NavigationLog.Location(navigationLogIndex)
            If target Is Nothing OrElse navigationLogIndex = NavigationLog.CurrentLocationIndex Then Return False
            If Not ShowFolder(target) Then Return False
            NavigationLog.MoveTo(navigationLogIndex)
            Completed(target)
            Return True
        End Function

        Private Function ShowFolder(location As Shell.ShellObject) As Boolean
            Dim pending As New NavigationPendingEventArgs
            RaiseEvent NavigationPending(Me, pending)
            If pending.Cancel Then Return False
            If location Is Nothing OrElse Not Directory.Exists(location.ParsingName) Then
                RaiseEvent NavigationFailed(Me, New NavigationFailedEventArgs)
                Return False
            End If
            shown.Clear()
            folderView.BeginUpdate()
            folderView.Items.Clear()
            Dim parent As DirectoryInfo = New DirectoryInfo(location.ParsingName).Parent
            If parent IsNot Nothing Then folderView.Items.Add(New ListViewItem(New String() {"..", "Folder", ""}) With {.Tag = New Shell.ShellFileSystemFolder(parent.FullName)})
            Try
                For Each d As String In Directory.GetDirectories(location.ParsingName).OrderBy(Function(x) x)
                    AddRow(New Shell.ShellFileSystemFolder(d), "Folder", Directory.GetLastWriteTime(d))
                Next
                For Each f As String In Directory.GetFiles(location.ParsingName).OrderBy(Function(x) x)
                    AddRow(New Shell.ShellObject(f), Path.GetExtension(f), File.GetLastWriteTime(f))
                Next
            Catch ex As UnauthorizedAccessException
            End Try
            folderView.EndUpdate()
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
            Return True
        End Function

        Private Sub AddRow(item As Shell.ShellObject, kind As String, modified As Date)
            shown.Add(item)
            folderView.Items.Add(New ListViewItem(New String() {item.Name, kind, modified.ToString("yyyy-MM-dd HH:mm")}) With {.Tag = item})
        End Sub

        Private Sub Completed(location As Shell.ShellObject)
            RaiseEvent ViewEnumerationComplete(Me, EventArgs.Empty)
            RaiseEvent NavigationComplete(Me, New NavigationCompleteEventArgs With {.NewLocation = location})
        End Sub

        ''' <summary>A double-click opens a folder, ".." the folder above.</summary>
        Private Sub OpenSelected(sender As Object, e As EventArgs)
            If folderView.SelectedItems.Count = 0 Then Return
            Dim folder = TryCast(folderView.SelectedItems(0).Tag, Shell.ShellFileSystemFolder)
            If folder IsNot Nothing Then Navigate(folder)
        End Sub

        ''' <summary>Dragging selected files out hands their paths on as a FileDrop.</summary>
        Private Sub DragSelected(sender As Object, e As ItemDragEventArgs)
            Dim files As String() = (From s In SelectedItems Where File.Exists(s.ParsingName) Select s.ParsingName).ToArray()
            If files.Length > 0 Then folderView.DoDragDrop(New DataObject(DataFormats.FileDrop, files), DragDropEffects.Copy)
        End Sub
    End Class

End Namespace
