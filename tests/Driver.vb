' The test's child process: fills Form1's TextBox1 with the lines it is given and clicks the menu
' item that the first argument names, as a user would. It writes "box <title>|<text>" for each
' message box that opens, then "done" if the click returns.
Module Driver

    Sub Main(args() As String)
        Dim form As New Form1()
        form.Controls("TextBox1").Text = String.Join(vbCrLf, args.Skip(1))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                    Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Console.WriteLine("box " & box.Text & "|" & CStr(text.GetValue(box)))
                    box.Close()
                Next
            End Sub
        AddHandler form.Shown,
            Sub()
                timer.Start()
                For Each menu As ToolStripMenuItem In form.MainMenuStrip.Items
                    For Each item As ToolStripItem In menu.DropDownItems
                        If item.Text = args(0) Then item.PerformClick()
                    Next
                Next
                Console.WriteLine("done")
                form.Close()
            End Sub
        Application.Run(form)
    End Sub

End Module
