''' <summary>
''' Shows three entries in a PropertyGrid, one row per entry.
''' </summary>
Module Example

    ' Methods
    Sub Main()
        Dim Entries As New EntryCollection From {
            New Entry With {.Text = "Red", .Description = "warm"},
            New Entry With {.Text = "Blue", .Description = "cool"},
            New Entry With {.Text = "Grey"}}
        Dim Window As New Form With {.Text = "DorviZo"}
        Window.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = Entries})
        Application.Run(Window)
    End Sub
End Module
