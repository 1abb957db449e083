' Stand-in for DriveListBox and DirListBox of Microsoft.VisualBasic.Compatibility.VB6 (the VB6
' compatibility library), which can't be had here. Only what frmSetting uses is written: Drive,
' Path, and the SelectedIndexChanged and DoubleClick events of their list controls. Where the
' machine has no drive letters, a drive letter such as "C:" names its root.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class DriveListBox
        Inherits System.Windows.Forms.ComboBox

        Public Sub New()
            DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Items.AddRange(System.IO.Directory.GetLogicalDrives())
        End Sub

        ''' <summary>The selected drive; setting it selects that drive and raises SelectedIndexChanged.</summary>
        Public Property Drive As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(ByVal value As String)
                Dim root As String = System.IO.Path.GetPathRoot(DirListBox.LocalPath(value & "\"))
                For i As Integer = 0 To Items.Count - 1
                    If String.Equals(CStr(Items(i)), root, StringComparison.OrdinalIgnoreCase) Then SelectedIndex = i
                Next
            End Set
        End Property
    End Class

    Public Class DirListBox
        Inherits System.Windows.Forms.ListBox

        Private _path As String = ""

        ''' <summary>"C:\a\b" as this machine names it: the drive letter is the root where there are none.</summary>
        Friend Shared Function LocalPath(ByVal value As String) As String
            If System.IO.Path.DirectorySeparatorChar = "\"c Then Return value
            value = value.Replace("\"c, "/"c)
            If Len(value) >= 2 AndAlso Mid(value, 2, 1) = ":" Then value = Mid(value, 3)
            Return System.IO.Path.GetFullPath("/" & value.TrimStart("/"c))
        End Function

        ''' <summary>The open folder; the list shows it, the folders above it and those in it.</summary>
        Public Property Path As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                Dim folder As New System.IO.DirectoryInfo(LocalPath(value))
                _path = If(folder.Parent Is Nothing, folder.FullName, folder.FullName.TrimEnd(System.IO.Path.DirectorySeparatorChar))
                Items.Clear()
                Dim parent As System.IO.DirectoryInfo = folder
                Do While parent IsNot Nothing
                    Items.Insert(0, parent.FullName)
                    parent = parent.Parent
                Loop
                Dim subFolders() As String = System.IO.Directory.GetDirectories(_path)
                Array.Sort(subFolders)
                Items.AddRange(subFolders)
            End Set
        End Property

        ''' <summary>A double-click on a folder opens it before the DoubleClick handlers run.</summary>
        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            If SelectedIndex >= 0 Then Path = CStr(SelectedItem)
            MyBase.OnDoubleClick(e)
        End Sub
    End Class

End Namespace
