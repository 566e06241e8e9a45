Imports System.Net.WebRequest
Imports System.Net
Imports System.IO
Imports Microsoft.Win32
Imports System


Module RegistrationModule

    ''' <summary>
    ''' Holds the decrypted serial as a cache; checkRegKey reads the registry only while this is
    ''' empty, so later calls reuse it.
    ''' </summary>
    Public SerialNumber As String = ""


    ''' <summary>
    ''' Shows the license form as a blocking dialog only when no stored serial can be found.
    ''' </summary>
    Public Sub Main()
        Dim License As String = Nothing

        If (checkRegKey() = False) Then
            FormDALLETIALicense.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Writes two values under the same current-user subkey: the encrypt output, which checkRegKey
    ''' later decrypts, and the key exactly as entered. CreateSubKey opens the subkey if it already
    ''' exists.
    ''' </summary>
    Public Sub storeKey(ByVal key As String)
        Dim regKey As RegistryKey
        regKey = Registry.CurrentUser

        regKey = regKey.CreateSubKey("Software\\Harborline Ltd\\DORRIRO")
        regKey.SetValue("STIRK", encrypt(key))
        regKey.SetValue("STIRU", key)
        regKey.Close()

    End Sub

    ''' <summary>
    ''' Returns True when SerialNumber is non-empty after decrypting the stored value. A missing
    ''' value comes back as Nothing, which decrypt turns into "", so the result is False.
    ''' </summary>
    Public Function checkRegKey() As Boolean
        Dim regKey As RegistryKey
        regKey = Registry.CurrentUser

        checkRegKey = False

        If SerialNumber = "" Then
            regKey = regKey.CreateSubKey("Software\\Harborline Ltd\\DORRIRO")
            SerialNumber = decrypt(regKey.GetValue("STIRK"))
            regKey.Close()
        End If
        If (SerialNumber <> "") Then
            checkRegKey = True
        End If
    End Function


    ''' <summary>
    ''' Adds the code of the key character at the same position to each character. Sums above 126
    ''' wrap down by 95, which keeps printable input printable. Example: a character code of 50 plus
    ''' a key code of 100 gives 150, and 150 - 95 = 55.
    ''' </summary>
    Private Function encrypt(ByVal data As String) As String

        Dim keyStr As String
        Dim returnString As String
        Dim i As Integer
        Dim curChar As Short
        keyStr = "sog8dgGSDgje9e7gnlkhj2dHDgahOIDGHO89gdgho8SAGHhklyla"


        returnString = ""

        ' In VB, comparing with Nothing using = also matches "", so empty input returns "".
        If data = Nothing Then
            Return ""
        End If

        For i = 0 To data.Length - 1
            curChar = Convert.ToInt16(data(i)) + Convert.ToInt16(keyStr(i))
            If curChar > 126 Then
                curChar = curChar - 95
            End If
            returnString = returnString & Convert.ToChar(curChar)
        Next
        Return returnString

    End Function

    ''' <summary>
    ''' Reverses encrypt. When subtracting the key code would drop below 32, it first adds 95 to
    ''' undo the wrap. Example: a stored 55 with a key code of 100 gives 55 - 100 &lt; 32, so 55 +
    ''' 95 = 150, and 150 - 100 = 50.
    ''' </summary>
    Private Function decrypt(ByVal code As String) As String
        Dim keyStr As String
        Dim returnString As String
        Dim i As Integer
        Dim curChar As Short

        keyStr = "sog8dgGSDgje9e7gnlkhj2dHDgahOIDGHO89gdgho8SAGHhklyla"
        returnString = ""

        If code = Nothing Then
            Return ""
        End If

        For i = 0 To code.Length - 1
            curChar = Convert.ToInt16(code(i))
            If (curChar - Convert.ToInt16(keyStr(i))) < 32 Then
                curChar = curChar + 95
            End If
            curChar = curChar - Convert.ToInt16(keyStr(i))
            returnString = returnString & Convert.ToChar(curChar)
        Next
        Return returnString

    End Function

    ''' <summary>
    ''' Sends the key as a query parameter in a GET request. Method 1 uses WebClient, and method 2
    ''' uses HttpWebRequest with a custom user agent; any other value sends nothing. Only the first
    ''' line of the response is read.
    ''' </summary>
    Public Function ValidateKey(ByVal MethodToUse As Integer, ByVal LicenceKey As String) As Boolean

        ' Change the URL below to point the "validate_dorriro_key.php" file on your web site.  Note
        ' that using a "secure socket" is recommended, however you cannot use untrusted home-made
        ' Certificates, as you will get an error when you attempt to access that URL from this routine
        Dim URL As String
        URL = "http://licensing.example/scripts/validate_dorriro_key.php?key=" + LicenceKey

        ' This default remains when no request is made or a WebException is caught, so those cases
        ' count as not valid.
        Dim ReturnValue As String = "invalid"

        If (MethodToUse = 1) Then

            Try
                Dim WC As New System.Net.WebClient
                Dim s As IO.Stream
                s = WC.OpenRead(URL)
                Dim SR As New IO.StreamReader(s)
                ReturnValue = SR.ReadLine()
            Catch e As System.Net.WebException
                Dim t As String = e.Message
                If e.Status() = System.Net.WebExceptionStatus.ProtocolError Then
                    Dim number As String = CType(CType(e.Response(), System.Net.HttpWebResponse).StatusCode(), Int32)
                    Dim description As String = CType(e.Response(), System.Net.HttpWebResponse).StatusDescription()
                End If
            End Try

        ElseIf (MethodToUse = 2) Then

            Try

                Dim WC As System.Net.HttpWebRequest
                WC = System.Net.WebRequest.Create(New Uri(URL))
                WC.UserAgent = "norsator"
                WC.Method = "GET"

                Dim r As System.Net.HttpWebResponse
                r = WC.GetResponse()

                Dim s As IO.Stream
                s = r.GetResponseStream()

                Dim SRead As IO.StreamReader = New IO.StreamReader(s)

                Dim strResponse As String
                strResponse = ""

                ReturnValue = SRead.ReadLine()

            Catch e As System.Net.WebException
                Dim t As String = e.Message
                If e.Status() = System.Net.WebExceptionStatus.ProtocolError Then
                    Dim number As String = CType(CType(e.Response(), System.Net.HttpWebResponse).StatusCode(), Int32)
                    Dim description As String = CType(e.Response(), System.Net.HttpWebResponse).StatusDescription()
                End If
            End Try
        End If

        Dim StrCompare As Integer = 0

        ' The response line must exactly equal the word valid wrapped in double quotes, so an
        ' unquoted valid fails. An empty body makes ReadLine return Nothing, which also compares
        ' as non-zero.
        StrCompare = String.Compare(ReturnValue, """valid""")

        If StrCompare = 0 Then
            ValidateKey = True
        Else
            ValidateKey = False
        End If

    End Function

End Module
