''' <summary>
''' The recent-files list of the Arkiv menu. The paths are kept in the registry under
''' HKEY_CURRENT_USER\Software\ plus the list's name, newest first, and are shown as numbered items
''' under the host menu item; choosing one raises FileSelected with its path.
''' </summary>
Public Class MruList
    Public Event FileSelected(ByVal file_name As String)

    Private ReadOnly m_KeyName As String
    Private ReadOnly m_MenuItem As ToolStripMenuItem
    Private ReadOnly m_MaxEntries As Integer
    Private ReadOnly m_Files As New List(Of String)

    Public Sub New(ByVal ListName As String, ByVal HostMenuItem As ToolStripMenuItem, ByVal MaxEntries As Integer)
        m_KeyName = "Software\" & ListName
        m_MenuItem = HostMenuItem
        m_MaxEntries = MaxEntries
        LoadFiles()
        ShowFiles()
    End Sub

    ''' <summary>Puts the path first in the list, dropping an older copy and the oldest entry beyond the maximum.</summary>
    Public Sub AddFile(ByVal FileName As String)
        RemoveFromList(FileName)
        m_Files.Insert(0, FileName)
        If m_Files.Count > m_MaxEntries Then m_Files.RemoveRange(m_MaxEntries, m_Files.Count - m_MaxEntries)
        SaveFiles()
        ShowFiles()
    End Sub

    Public Sub RemoveFile(ByVal FileName As String)
        RemoveFromList(FileName)
        SaveFiles()
        ShowFiles()
    End Sub

    Private Sub RemoveFromList(ByVal FileName As String)
        m_Files.RemoveAll(Function(f) String.Equals(f, FileName, StringComparison.OrdinalIgnoreCase))
    End Sub

    Private Sub LoadFiles()
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(m_KeyName)
            If Key Is Nothing Then Exit Sub
            For i As Integer = 1 To m_MaxEntries
                Dim FileName As Object = Key.GetValue("File" & i)
                If FileName IsNot Nothing AndAlso CStr(FileName) > "" Then m_Files.Add(CStr(FileName))
            Next
        End Using
    End Sub

    Private Sub SaveFiles()
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(m_KeyName)
            For i As Integer = 1 To m_MaxEntries
                If i <= m_Files.Count Then
                    Key.SetValue("File" & i, m_Files(i - 1))
                Else
                    Key.DeleteValue("File" & i, False)
                End If
            Next
        End Using
    End Sub

    ''' <summary>Rebuilds the items under the host menu item: "1 name" with the full path as tooltip.</summary>
    Private Sub ShowFiles()
        m_MenuItem.DropDownItems.Clear()
        For i As Integer = 0 To m_Files.Count - 1
            Dim Item As New ToolStripMenuItem("&" & (i + 1) & " " & IO.Path.GetFileName(m_Files(i)))
            Item.Tag = m_Files(i)
            Item.ToolTipText = m_Files(i)
            AddHandler Item.Click, AddressOf FileItem_Click
            m_MenuItem.DropDownItems.Add(Item)
        Next
    End Sub

    Private Sub FileItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent FileSelected(CStr(CType(sender, ToolStripMenuItem).Tag))
    End Sub
End Class
