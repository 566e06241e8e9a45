''' <summary>Jobs 1 and 2: the start-up licence check, the licence dialog and the key validation.</summary>
Public Class LicenceTests

    ''' <summary>
    ''' Starts the built program in a separate mono process with a new HOME, so it sees no settings
    ''' or stored key from other runs.
    ''' </summary>
    <Test> Public Sub StartShowsTheLicenceDialogAndNotTheMainWindow()
        Dim Home = IO.Path.Combine(IO.Path.GetTempPath(), "tss-home-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Home)
        Dim Start As New ProcessStartInfo("mono", """" & GetType(FormTranscriptSearchSystem).Assembly.Location & """") With {.UseShellExecute = False}
        Start.EnvironmentVariables("HOME") = Home
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Counted before the start, because the test process's own main window may already carry
        ' this title; the new process must add none.
        Dim MainWindowsBefore = Windows("Transcript Search System")
        Using Program = Process.Start(Start)
            Try
                ' WaitFor gives the licensing window up to 20 seconds to appear.
                WaitFor(Function() Windows("DORRIRO Licensing") <> "")
                Assert.That(Windows("DORRIRO Licensing"), Iz.Not.Empty)
                Assert.That(Windows("Transcript Search System"), Iz.EqualTo(MainWindowsBefore))
                ' The program is expected to create its cases folder under the new HOME at
                ' start-up.
                Assert.That(IO.Directory.Exists(IO.Path.Combine(Home, "ELLEDOR-TSS", "cases")))
                Assert.That(Program.HasExited, Iz.False)
            Finally
                ' Kill runs in Finally, so the child process never outlives a failed assertion.
                Program.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the ids that xdotool prints for windows whose name matches Title, trimmed, or ""
    ''' when none match.
    ''' </summary>
    Private Function Windows(ByVal Title As String) As String
        Using Search = Process.Start(New ProcessStartInfo("xdotool", "search --name """ & Title & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Found = Search.StandardOutput.ReadToEnd()
            Search.WaitForExit()
            Return Found.Trim
        End Using
    End Function

    ''' <summary>
    ''' checkRegKey is asked again after ValidateKey, to show that a refused key leaves the check
    ''' failing.
    ''' </summary>
    <Test> Public Sub WithNoStoredKeyTheCheckFailsAndEveryKeyIsRefused()
        Assert.That(checkRegKey(), Iz.False)
        Assert.That(ValidateKey(2, "ABCD-1234"), Iz.False)
        Assert.That(checkRegKey(), Iz.False)
    End Sub

    <Test> Public Sub ValidateSaysWhatIsWrongAndExitCloses()
        Dim Dialog As New FormDALLETIALicense
        Dialog.Show()
        ' Answering answers Yes to the Internet prompt, and with an empty key box the second
        ' message follows.
        Assert.That(Answering(Sub() Dialog.ButtonValidate.PerformClick()), Iz.EqualTo({"Your license key will now be validated using the Internet. Is this OK?", "Please enter a valid license key"}))
        Dialog.TextBoxLicenseKey.Text = "ABCD-1234"
        Assert.That(Answering(Sub() Dialog.ButtonValidate.PerformClick()).Last, Iz.EqualTo("Key is not valid. Contact Harborline Ltd. for a valid key"))
        Assert.That(checkRegKey(), Iz.False)
        Dialog.ButtonExit.PerformClick()
        Assert.That(Dialog.Visible, Iz.False)
    End Sub
End Class
