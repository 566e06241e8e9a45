Imports Microsoft.Win32
Imports System.Security.AccessControl

Namespace My

    Partial Friend Class MyApplication
        Private Sub Transcript_Search_System_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            'Adjusting settings for run time environment

            My.Settings.CurrentCase = ""
            My.Settings.CurrentCaseJustName = ""
            ' Cleared so no case or password carries over between runs.
            My.Settings.CurrentPassword = ""

            If My.Settings.CaseFolder <> (My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ELLEDOR-TSS\cases\") Then


                My.Settings.CaseFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ELLEDOR-TSS\cases\"


            End If

            My.Settings.Save()
            'end settings adjusts

            'Getting root folder as specified in registry

            If My.Settings.InstallationFolder.Trim = "" Then
                Dim Reg As RegistryKey
                Reg = Registry.CurrentUser
                ' CreateSubKey opens the key or creates it, so Reg is never Nothing.
                Reg = Reg.CreateSubKey("Software\\BraveLin\\STITSS")

                My.Settings.InstallationFolder = Reg.GetValue("root_folder")
                Reg.Close()

                ' Runs only while the install folder was blank, so the stored help file name gets
                ' the folder prefix once.
                My.Settings.HelpFile = My.Settings.InstallationFolder & My.Settings.HelpFile

                My.Settings.Save()

            End If

            If Not IO.Directory.Exists(My.Settings.CaseFolder) Then
                IO.Directory.CreateDirectory(My.Settings.CaseFolder)
            End If

            ' If the license dialog does not leave a valid registration, End stops the process at
            ' once without running Shutdown.
            If checkRegKey() = False Then
                FormDALLETIALicense.ShowDialog()
                ' Disposed here: under Mono an undisposed form's finalizer fails when End stops the process.
                FormDALLETIALicense.Dispose()
                If checkRegKey() = False Then
                    End
                End If
            End If
        End Sub

        Private Sub Transcript_Search_System_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            SearchResultsForm.ReleaseComObjects()
        End Sub
        Public Sub ReleaseCom(ByRef o As Object)

            ' Only a COM object can be released; the stand-ins in stubs/ are plain objects.
            If System.Runtime.InteropServices.Marshal.IsComObject(o) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(o)

        End Sub

    End Class

End Namespace
