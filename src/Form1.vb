''' <summary>
''' Runs each line of TextBox1 as a command: Run copies the lines into ListBox1, reads them back in
''' order, and acts on each line's first space-separated word by showing a message, beeping,
''' exiting, triggering a power action or starting a program. Lines are handled top to bottom in one
''' pass, and unmatched lines are skipped silently.
''' </summary>
Public Class Form1

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' End stops the whole process at once, without the form's normal closing.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click

        End

    End Sub

    Private Sub RunToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RunToolStripMenuItem.Click

        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(TextBox1.Lines)

        Dim words() As String

        For i As Integer = 0 To ListBox1.Items.Count - 1
            ' Repeated spaces produce empty words, so "print  hi" leaves words(1) empty. An empty
            ' line still gives one element, so words(0) always exists.
            words = Split(ListBox1.Items(i), " ")

            If words(0) = "print" Then

                ' Only the second word becomes the text and the third becomes the title, so "print
                ' hello world" shows "hello" titled "world".
                If words.Length > 2 Then
                    MsgBox(words(1), , words(2))
                ElseIf words.Length > 1 Then
                    MsgBox(words(1))
                End If

            End If

            If words(0) = "beep" Then

                Beep()

            End If

            If words(0) = "exit" Then

                End

            End If

            If words(0) = "shutdown" Then

                ' The "-t 0" argument means no delay, so lines after shutdown, restart or logoff
                ' may never run.
                Process.Start("shutdown.exe", "-s -t 0")

            End If

            If words(0) = "help" Then

                MessageBox.Show("To shut down computer. Type shutdown. To close this program, type exit. To restart your computer, type restart. To log off this computer, type logoff. To hibernate this computer, type hibernate. To defrag your system drive, type defrag-c. To launch Talretro Browser, type internet. To launch Talretro Program Manager, type program-manager. To launch Talretro Tabbed Notepad, type tabbed-notepad. To lock your computer, type lock. To launch the windows command prompt, type wincmd.")

            End If

            If words(0) = "restart" Then

                Process.Start("shutdown.exe", "-r -t 0")

            End If

            If words(0) = "logoff" Then

                Process.Start("shutdown.exe", "-l -t 0")

            End If

            If words(0) = "hibernate" Then

                Call Shell("cmd.exe /k shutdown /h", AppWinStyle.MinimizedFocus)

            End If

            If words(0) = "defrag-c" Then

                Call Shell("cmd.exe /k defrag c: -f", AppWinStyle.MinimizedFocus)

            End If

            If words(0) = "internet" Then

                ' These relative paths resolve against the current working directory.
                Process.Start("..\Browser\Talretro Browser.exe")

            End If

            If words(0) = "program-manager" Then

                Process.Start("..\Talretro Program Manager.exe")

            End If

            If words(0) = "tabbed-notepad" Then

                Process.Start("..\Notepad\Talretro Tabbed Notepad.exe")

            End If

            If words(0) = "lock" Then

                Shell("rundll32.exe user32.dll,LockWorkStation", AppWinStyle.MinimizedFocus)

            End If

            If words(0) = "wincmd" Then

                Process.Start("C:\Windows\System32\cmd.exe")

            End If

        Next

    End Sub

End Class
