Imports ZalteRen_AccessDBMaint

' The jobs of frmMaster, run under Mono on an X display (xvfb-run), with MONO_IOMAP=all as the README starts it.
Public Class frmMasterTests

    ' Clicks the button of a shown form; a timer answers each window it opens: message boxes are
    ' closed and their text returned, any other window is handed to answer.
    Private Shared Function Click(ByVal form As Form, ByVal strButton As String, Optional ByVal answer As Action(Of Form) = Nothing) As String
        ' Holds the text of the last message box closed; it stays Nothing if no message box opens
        ' during the click.
        Dim strMessage As String = Nothing
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing while the clicked
        ' button's modal window runs its own message loop; without it the click would never
        ' return.
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       ' The list is copied first because closing a dialog changes
                                       ' Application.OpenForms during the loop.
                                       For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                           ' Only message boxes carry a private instance field
                                           ' named msgbox_text, so its presence separates them
                                           ' from other windows.
                                           Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           If field Is Nothing Then
                                               answer(dialog)
                                           Else
                                               strMessage = field.GetValue(dialog)
                                               dialog.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            ' The button is found by its control name, and PerformClick blocks until any modal
            ' window it opened is closed.
            CType(form.Controls(strButton), Button).PerformClick()
        End Using
        Return strMessage
    End Function

    Private Shared Function NewDatabase() As String
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".mdb")
        ' Four bytes come first so that "Standard Jet DB" starts at the fifth byte, where
        ' CompactDatabase reads the 15-character format name; the whole file is 26 bytes, more
        ' than the 19 it reads.
        IO.File.WriteAllBytes(strFile, Text.Encoding.ASCII.GetBytes(vbNullChar & ChrW(1) & vbNullChar & vbNullChar & "Standard Jet DB" & vbNullChar & "tables"))
        Return strFile
    End Function

    <Fact>
    Public Sub StartShowsTheWindowAndEscCloses()
        'Lets Mono take down the windows that the other tests' forms left on the display
        Application.DoEvents()
        ' Runs the application's own assembly in a separate mono process; the path is quoted so
        ' that spaces survive, and stderr is captured so it can be checked as empty.
        Dim info As New ProcessStartInfo("mono", """" & New Uri(GetType(frmMaster).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(info)
            ' Waits for a visible window titled exactly like the regex, focuses it and sends
            ' Escape.
            Dim xdotool As Process = Process.Start("xdotool", "search --sync --onlyvisible --name ""^ZalteRen AccessDBMaint$"" windowfocus --sync key Escape")
            Assert.True(xdotool.WaitForExit(30000), "the window did not show")
            Assert.True(program.WaitForExit(10000), "Esc did not end the program")
            Assert.Equal("", program.StandardError.ReadToEnd())
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub BrowsePutsTheChosenFileIntoTheBox()
        Dim strFile As String = NewDatabase()
        Using form As New frmMaster
            form.Show()
            Click(form, "bParcourir", Sub(dialog)
                                          ' Matching the exact ComboBox type skips derived combo
                                          ' boxes, and the empty text picks the box that has not
                                          ' been filled yet.
                                          dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = strFile
                                          dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                      End Sub)
            Assert.Equal(strFile, form.Controls("tFileName").Text)
        End Using
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("secret")>
    Public Sub RunCompactsAndKeepsTheOriginalAsBak(ByVal strPassword As String)
        Dim strFile As String = NewDatabase()
        Dim original As Byte() = IO.File.ReadAllBytes(strFile)
        ' A different older backup is written first, so the check below proves Run replaces it.
        IO.File.WriteAllText(strFile & ".bak", "older backup")
        Using form As New frmMaster
            form.Show()
            form.Controls("tFileName").Text = strFile
            form.Controls("tPassword").Text = strPassword
            ' Both the empty and the non-empty password succeed, because CompactDatabase takes the
            ' password without checking it.
            Assert.Equal("Done.", Click(form, "bRun"))
            Assert.Equal("Traitement terminé.", form.Controls("Statut").Text)
        End Using
        ' CompactDatabase writes a byte copy, so the compacted file matches the original.
        Assert.Equal(original, IO.File.ReadAllBytes(strFile))
        Assert.Equal(original, IO.File.ReadAllBytes(strFile & ".bak"))
    End Sub

    <Fact>
    Public Sub RunOnAMissingFileClearsTheStatusAndShowsTheEngineMessage()
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".mdb")
        Using form As New frmMaster
            form.Show()
            form.Controls("tFileName").Text = strFile
            ' CompactDatabase throws FileNotFoundException with the path in its message, and that
            ' message is what the message box shows.
            Assert.Contains(strFile, Click(form, "bRun"))
            Assert.Equal("", form.Controls("Statut").Text)
        End Using
        ' No backup is left behind when the source file is missing.
        Assert.False(IO.File.Exists(strFile & ".bak"))
    End Sub

End Class
