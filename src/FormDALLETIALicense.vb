''' <summary>
''' Asks the user's consent, then sends a non-blank license key to ValidateKey through the
''' HttpWebRequest path (method 2). If the key is accepted, it stores the key with storeKey and
''' confirms; otherwise it reports the key as invalid. Declining the prompt does nothing, and the
''' Exit button just closes the form. Main shows this form modally when checkRegKey finds no stored
''' serial.
''' </summary>
Public Class FormDALLETIALicense

    Private Sub ButtonValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonValidate.Click

        Dim Answer As MsgBoxResult = MsgBox("Your license key will now be validated using the Internet. Is this OK?", MsgBoxStyle.YesNo)
        If Answer = MsgBoxResult.Yes Then
            If Trim(TextBoxLicenseKey.Text) <> "" Then
                Dim key As String = TextBoxLicenseKey.Text
                Dim method As String = 2

                Dim validkey As Boolean = False
                validkey = ValidateKey(method, key)
                If validkey = True Then
                    storeKey(key)
                    MsgBox("Key has been validated and registered in the Windows Registry")
                Else
                    MsgBox("Key is not valid. Contact Harborline Ltd. for a valid key")
                End If
            Else
                MsgBox("Please enter a valid license key")
            End If
        End If

    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub
End Class
