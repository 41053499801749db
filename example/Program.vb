' Opens one form with an RWNumber and a PropertyGrid on it, whose … button on XPropValue runs
' RWPropertyUIEditor.
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Dim frm As New Form With {.Text = "RWNumber", .Width = 420, .Height = 520}
        Dim number As New RWNumber With {.Left = 10, .Top = 10, .Width = 200}
        number.Format = "#,###.##"
        number.Value = "1234.5"
        Dim grid As New PropertyGrid With {.Left = 10, .Top = 40, .Width = 380, .Height = 420, .SelectedObject = number}
        frm.Controls.Add(number)
        frm.Controls.Add(grid)
        Application.Run(frm)
    End Sub
End Module
