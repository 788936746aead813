''' <summary>
''' Shows a programlist filling a 1458 by 702 window and runs the message loop until that window
''' closes.
''' </summary>
Module Program
    <STAThread>
    Sub Main()
        Dim window As New Form With {.Text = "DorlaVik", .ClientSize = New Size(1458, 702)}
        window.Controls.Add(New programlist With {.Dock = DockStyle.Fill})
        Application.Run(window)
    End Sub
End Module
