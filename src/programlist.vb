Imports System.Management
Imports Microsoft.Win32
Imports System.Diagnostics

''' <summary>
''' Lists the installed programs found under the machine-wide Uninstall registry key, shows details
''' for the selected one, and starts its uninstaller. On load, each subkey that has a display name
''' and an uninstall string adds one row to each of two list views at the same index. ListView2
''' shows the name and install location. ListView1 holds the uninstall command, publisher, size and
''' version. The selection and button handlers take ListView2's focused index and read the matching
''' ListView1 row.
''' </summary>
Public Class programlist
    ''' <summary>
    ''' Holds the subkey currently read by the load loop, and each pass closes it.
    ''' </summary>
    Dim Childk As RegistryKey
    Private strUninstallStrings() As String
    Private Sub Programlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim K As RegistryKey = _
            Registry.LocalMachine.OpenSubKey(
              "Software\Microsoft\Windows\CurrentVersion\Uninstall"
            )
        Dim ProName As String = ""
        Dim InsSize As String = ""
        Dim DisVer As String = ""
        Dim InsLocation As String = ""
        Dim Publisher As String = ""
        Dim UninstallString As String = ""
        Dim iArrCount As Integer = 0

        For Each sChildName As String In K.GetSubKeyNames

            Childk = K.OpenSubKey(sChildName)
            If Not Childk Is Nothing Then
                ' GetValue with an empty default returns "" for a missing value, so ToString does
                ' not fail on absent entries.
                ProName = Childk.GetValue("DisplayName", "").ToString()
                InsLocation = Childk.GetValue("InstallLocation", "").ToString()
                Publisher = Childk.GetValue("Publisher", "").ToString()
                UninstallString = Childk.GetValue("UninstallString", "").ToString()
                InsSize = Childk.GetValue("EstimatedSize", "").ToString()
                DisVer = Childk.GetValue("DisplayVersion", "").ToString()
            End If

            If Not String.IsNullOrEmpty(ProName) Then

                ' ListView1 rows keep the uninstall command at subitem 1, the publisher at 2, the
                ' size at 3 and the version at 4, and the handlers below read these positions
                ' back.
                Dim lviwork As New ListViewItem
                Dim lvi As New ListViewItem
                lviwork.Text = ProName
                lvi.Text = ProName
                lviwork.SubItems.Add(InsLocation)
                lvi.SubItems.Add(UninstallString)
                lvi.SubItems.Add(Publisher)
                lvi.SubItems.Add(InsSize)
                lvi.SubItems.Add(DisVer)

                ' ReDim Preserve grows the array to iArrCount + 1 slots and keeps the earlier
                ' entries.
                ReDim Preserve strUninstallStrings(iArrCount)

                ' Rows are added only when an uninstall string exists, so named programs without
                ' one appear in neither list.
                If Not Childk.GetValue("UninstallString") Is Nothing Then
                    strUninstallStrings(iArrCount) = Childk.GetValue("UninstallString")
                    ' ListView1 and ListView2 get rows only together, so a ListView2 index also
                    ' finds the matching ListView1 row with the uninstall data.
                    ListView1.Items.Add(lvi)
                    ListView2.Items.Add(lviwork)
                Else
                    strUninstallStrings(iArrCount) = "No Uninstall String"
                End If

            End If
            If Not Childk Is Nothing Then Childk.Close()
            ' This counts every subkey, not only listed rows, so strUninstallStrings positions
            ' follow registry order, not list positions.
            iArrCount += 1
        Next
        K.Close()
        ' Removes the placeholder text, leaving the real uninstall commands in registry order.
        NewUninstallStrArr = (From str In strUninstallStrings
                    Where Not New String() {"No Uninstall String"}.Contains(str)).ToArray
    End Sub

    Dim NewUninstallStrArr
    Private Sub GunaTileButton1_Click(sender As Object, e As EventArgs) Handles GunaTileButton1.Click
        ' With no focused row there is nothing to uninstall.
        If ListView2.FocusedItem Is Nothing Then Exit Sub
        Dim Index As Integer = ListView2.FocusedItem.Index
        Dim uninstallstr As String = ListView1.Items(Index).SubItems(1).Text

        If LCase(uninstallstr).Contains(".exe") Then uninstallstr = uninstallstr.Substring(0, _
        LCase(uninstallstr).IndexOf(".exe") + 4).TrimStart(""""c)
        ' MSI uninstalls run with the full original text so their arguments are kept.
        If LCase(uninstallstr).Contains("siexec.exe") Then
            Microsoft.VisualBasic.Shell(ListView1.Items(Index).SubItems(1).Text, vbNormalFocus)
        Else
            ' The arguments are the text after the path: in the example that is "\" /S", which
            ' becomes " /S" after the quote is trimmed. Because shell execute is off, FileName
            ' must be an executable.
            Dim p As System.Diagnostics.Process = _
                   New System.Diagnostics.Process() With {.StartInfo = _
              New System.Diagnostics.ProcessStartInfo() With {.UseShellExecute = _
               False, .FileName = uninstallstr, .Arguments = ListView1.Items(Index).SubItems(1).Text.Substring( _
               ListView1.Items(Index).SubItems(1).Text.IndexOf(uninstallstr) + uninstallstr.Length).TrimStart(""""c)}}
            p.Start()
            ' This blocks the UI thread until the uninstaller exits.
            p.WaitForExit()
            ' Close frees the process handle once the uninstaller has exited.
            p.Close()
        End If
    End Sub

    Private Sub ListView2_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs)
    End Sub

    Private Sub ListView2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView2.SelectedIndexChanged
        ' The labels are reset first because the values below are appended to them.
        Label1.Text = "Publisher : "
        Label2.Text = "Size : "
        Label3.Text = "Installed Version : "
        ' The ListView2 index is used to read details from the matching ListView1 row.
        Dim Index As Integer = ListView2.FocusedItem.Index
        Dim Publisher As String = ListView1.Items(Index).SubItems(2).Text
        Dim Size As String = ListView1.Items(Index).SubItems(3).Text
        Dim DisplayVersion As String = ListView1.Items(Index).SubItems(4).Text
        ' An empty size skips the numeric conversion.
        If String.IsNullOrWhiteSpace(Size) Then
            Label1.Text += " " + Publisher
            ' Size is blank here, so the label shows "Not defined".
            Label2.Text += " " + Size + "Not defined"
            Label3.Text += " " + DisplayVersion
            Exit Sub
        End If
        Try
            ' A size that cannot be parsed throws, the message box below shows the error, and the
            ' labels keep only their reset prefixes.
            Dim doublevalue As Double = Convert.ToDecimal(Size)
            ' EstimatedSize is treated as kilobytes: 51200 / 1024 gives 50 MB.
            Size = Convert.ToString(Math.Round(doublevalue / 1024, 2))
            Label1.Text += " " + Publisher
            Label2.Text += " " + Size + " MB"
            Label3.Text += " " + DisplayVersion
        Catch x As Exception
            MsgBox(x.ToString)
        End Try

    End Sub


    Private Sub GunaTileButton2_Click(sender As Object, e As EventArgs)

    End Sub
End Class
