Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

' Each test writes its own entries under the Uninstall key of the registry that MONO_REGISTRY_PATH
' names, then shows the page in a Form as Sub Main does.
Public Class ProgramListTests
    Implements IDisposable

    ''' <summary>
    ''' The path is relative to Registry.LocalMachine; every entry the tests write, and the tree the
    ''' constructor clears, sits under this key.
    ''' </summary>
    Const UninstallPath As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall"
    ''' <summary>
    ''' The client size matches the window Sub Main builds, so the page is laid out as it is in the
    ''' program.
    ''' </summary>
    Private ReadOnly window As New Form With {.ClientSize = New Size(1458, 702)}

    Public Sub New()
        ' xUnit builds a new instance for each test, so this runs before every test. Passing False
        ' lets the first run proceed when the key does not exist yet, and clearing the tree keeps
        ' one test's entries out of the next.
        Registry.LocalMachine.DeleteSubKeyTree(UninstallPath, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls this after each test, which disposes the shown window and the page inside
        ' it.
        window.Dispose()
    End Sub

    ' Writes one Uninstall entry from name and value pairs; an Integer is written as a DWORD.
    Private Shared Sub AddEntry(key As String, ParamArray namesAndValues() As Object)
        ' The Using block closes the key once its values are written, before the page reads them.
        Using entry = Registry.LocalMachine.CreateSubKey(UninstallPath & "\" & key)
            ' The list must hold an even count because pairs are read two at a time. For
            ' ("DisplayName", "Editor", "EstimatedSize", 51200), i takes 0 and then 2.
            For i = 0 To namesAndValues.Length - 1 Step 2
                entry.SetValue(namesAndValues(i), namesAndValues(i + 1))
            Next
        End Using
    End Sub

    Private Function ShowPage() As programlist
        Dim page As New programlist With {.Dock = DockStyle.Fill}
        ' The tests read the lists as soon as this returns, so whatever the page fills when it is
        ' added and shown must be done by then.
        window.Controls.Add(page)
        window.Show()
        Return page
    End Function

    Private Shared Function RowOf(list As ListView, text As String) As ListViewItem
        ' Single throws unless exactly one row has the text, so each test gives its entries
        ' distinct display names.
        Return list.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = text)
    End Function

    <Fact>
    Public Sub ListsNamedEntriesThatHaveAnUninstaller()
        ' Of these four entries, only the two that have both DisplayName and UninstallString are
        ' expected as rows.
        AddEntry("editor", "DisplayName", "Editor", "InstallLocation", "/opt/editor", "Publisher", "Editor Soft",
                 "EstimatedSize", 51200, "DisplayVersion", "2.4.1", "UninstallString", """/opt/editor/uninst.exe"" /S")
        AddEntry("tool", "DisplayName", "Tool", "UninstallString", "MsiExec.exe /X{1}")
        AddEntry("nouninstaller", "DisplayName", "No Uninstaller")
        AddEntry("noname", "UninstallString", "/opt/hidden/uninst.exe")

        Dim page = ShowPage()
        Dim programs As ListView = page.Controls("ListView2")
        Dim details As ListView = page.Controls("ListView1")

        ' Sorting the names makes the check independent of the order in which the rows were added.
        Assert.Equal({"Editor", "Tool"}, programs.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).OrderBy(Function(text) text))
        Dim editor = RowOf(programs, "Editor")
        Assert.Equal("/opt/editor", editor.SubItems(1).Text)
        ' The details row at the same index holds the name, the uninstall string, the publisher,
        ' the raw EstimatedSize and the version.
        Assert.Equal({"Editor", """/opt/editor/uninst.exe"" /S", "Editor Soft", "51200", "2.4.1"},
                     details.Items(editor.Index).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Assert.Equal("MsiExec.exe /X{1}", details.Items(RowOf(programs, "Tool").Index).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub SelectingARowShowsItsPublisherSizeAndVersion()
        AddEntry("editor", "DisplayName", "Editor", "Publisher", "Editor Soft", "EstimatedSize", 51200,
                 "DisplayVersion", "2.4.1", "UninstallString", "/opt/editor/uninst.exe")
        AddEntry("tool", "DisplayName", "Tool", "Publisher", "Tool Makers", "UninstallString", "MsiExec.exe /X{1}")
        Dim page = ShowPage()
        Dim programs As ListView = page.Controls("ListView2")

        ' 51200 is shown as 50 MB, since 51200 / 1024 = 50. An entry without EstimatedSize or
        ' DisplayVersion shows Not defined and an empty version.
        For Each expected In {({"Editor", "Publisher :  Editor Soft", "Size :  50 MB", "Installed Version :  2.4.1"}),
                              ({"Tool", "Publisher :  Tool Makers", "Size :  Not defined", "Installed Version :  "})}
            Dim row = RowOf(programs, expected(0))
            row.Focused = True
            row.Selected = True
            Assert.Equal(expected.Skip(1), {"Label1", "Label2", "Label3"}.Select(Function(name) page.Controls(name).Text))
            ' Deselecting the row leaves the next row as the only selected one.
            row.Selected = False
        Next
    End Sub

    <Fact>
    Public Sub UninstallRunsTheFocusedRowsUninstaller()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim calls = Path.Combine(folder, "calls")
        For Each name In {"uninst.exe", "UNINST.EXE", "MsiExec.exe", "msiexec.exe"}
            File.WriteAllText(Path.Combine(folder, name), "#!/bin/sh" & vbLf & "echo ""${0##*/} $*"" >> """ & calls & """" & vbLf)
            Process.Start("chmod", "+x " & Path.Combine(folder, name)).WaitForExit()
        Next
        ' Prepending the folder makes bare MsiExec.exe and msiexec.exe resolve to these scripts
        ' for this process and its children.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        AddEntry("editor", "DisplayName", "Editor", "UninstallString", """" & folder & "/uninst.exe"" /S")
        AddEntry("upper", "DisplayName", "Upper", "UninstallString", folder & "/UNINST.EXE /quiet")
        AddEntry("tool", "DisplayName", "Tool", "UninstallString", "MsiExec.exe /X{1}")
        AddEntry("lowertool", "DisplayName", "Lower Tool", "UninstallString", "msiexec.exe /x{2}")
        Dim page = ShowPage()
        Dim programs As ListView = page.Controls("ListView2")
        Dim uninstall As Button = page.Controls("GunaTileButton1")

        uninstall.PerformClick()
        ' No row is focused yet, so the click must run nothing and the calls file must not exist.
        Assert.False(File.Exists(calls))

        Dim expected As New List(Of String)
        ' An exe, quoted or not and in any case, is run with its arguments and waited for.
        For Each row In {({"Editor", "uninst.exe /S"}), ({"Upper", "UNINST.EXE /quiet"})}
            RowOf(programs, row(0)).Focused = True
            uninstall.PerformClick()
            expected.Add(row(1))
            Assert.Equal(expected, File.ReadAllLines(calls))
        Next
        For Each row In {({"Tool", "MsiExec.exe /X{1}"}), ({"Lower Tool", "msiexec.exe /x{2}"})}
            RowOf(programs, row(0)).Focused = True
            uninstall.PerformClick()
            expected.Add(row(1))
            ' Shell does not wait, so the record may come a little later.
            Dim deadline = Date.Now.AddSeconds(10)
            ' Polls every 50 ms until the deadline, so a missing line fails the assert below
            ' rather than hanging the test.
            While Date.Now < deadline AndAlso File.ReadAllLines(calls).Length < expected.Count
                Thread.Sleep(50)
            End While
            Assert.Equal(expected, File.ReadAllLines(calls))
        Next
    End Sub
End Class
