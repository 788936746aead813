Imports Microsoft.Win32

' Each test writes its own entries under the Uninstall key of the registry that MONO_REGISTRY_PATH
' names, then shows the page in a Form as Sub Main does.
Public Class ProgramListTests
    Implements IDisposable

    Const UninstallPath As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall"
    Private ReadOnly window As New Form With {.ClientSize = New Size(1458, 702)}

    Public Sub New()
        Registry.LocalMachine.DeleteSubKeyTree(UninstallPath, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub

    ' Writes one Uninstall entry from name and value pairs; an Integer is written as a DWORD.
    Private Shared Sub AddEntry(key As String, ParamArray namesAndValues() As Object)
        Using entry = Registry.LocalMachine.CreateSubKey(UninstallPath & "\" & key)
            For i = 0 To namesAndValues.Length - 1 Step 2
                entry.SetValue(namesAndValues(i), namesAndValues(i + 1))
            Next
        End Using
    End Sub

    Private Function ShowPage() As programlist
        Dim page As New programlist With {.Dock = DockStyle.Fill}
        window.Controls.Add(page)
        window.Show()
        Return page
    End Function

    Private Shared Function RowOf(list As ListView, text As String) As ListViewItem
        Return list.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = text)
    End Function

    <Fact>
    Public Sub ListsNamedEntriesThatHaveAnUninstaller()
        AddEntry("editor", "DisplayName", "Editor", "InstallLocation", "/opt/editor", "Publisher", "Editor Soft",
                 "EstimatedSize", 51200, "DisplayVersion", "2.4.1", "UninstallString", """/opt/editor/uninst.exe"" /S")
        AddEntry("tool", "DisplayName", "Tool", "UninstallString", "MsiExec.exe /X{1}")
        AddEntry("nouninstaller", "DisplayName", "No Uninstaller")
        AddEntry("noname", "UninstallString", "/opt/hidden/uninst.exe")

        Dim page = ShowPage()
        Dim programs As ListView = page.Controls("ListView2")
        Dim details As ListView = page.Controls("ListView1")

        Assert.Equal({"Editor", "Tool"}, programs.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).OrderBy(Function(text) text))
        Dim editor = RowOf(programs, "Editor")
        Assert.Equal("/opt/editor", editor.SubItems(1).Text)
        Assert.Equal({"Editor", """/opt/editor/uninst.exe"" /S", "Editor Soft", "51200", "2.4.1"},
                     details.Items(editor.Index).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Assert.Equal("MsiExec.exe /X{1}", details.Items(RowOf(programs, "Tool").Index).SubItems(1).Text)
    End Sub
End Class
