''' <summary>
''' Shows three entries in a PropertyGrid, one row per entry.
''' </summary>
Module Example

    ' Methods
    Sub Main()
        Dim Entries As New WelnoRiaNCollection From {
            New WelnoRiaN With {.Text = "Red", .Description = "warm"},
            New WelnoRiaN With {.Text = "Blue", .Description = "cool"},
            New WelnoRiaN With {.Text = "Grey"}}
        Dim Window As New Form With {.Text = "DorviZo"}
        Window.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = Entries})
        Application.Run(Window)
    End Sub
End Module
