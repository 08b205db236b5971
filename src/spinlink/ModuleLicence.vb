' Ties the program's licence to the machine. GetHardwareID builds a fingerprint from WMI data and
' GenererCle hashes it into the local key. EnvoyerDemandeDemarrage posts the fingerprint and user
' details to the ask-license endpoint, and checkLIcence posts the saved key to check-license. Both
' network calls append the endpoint name to My.Settings.urlLicence and read a JSON reply whose
' Status field picks the outcome. Both also set ServicePointManager options, which apply to the
' whole process.
Imports System.Management
Imports System.Net
Imports System.Net.Security
Imports System.Collections.Specialized

Namespace spinlink

Public Module ModuleLicence

    ''' <summary>
    ''' The result is the board serial, processor ID and C: volume serial joined by "|". For example
    ''' it is "MB_UNKNOWN|CPU_UNKNOWN|UUID_ERROR" when no board or CPU value is found and the disk
    ''' query throws; only a failure outside the disk query returns HWID_ERROR alone.
    ''' </summary>
    Function GetHardwareID() As String
        Try
            Dim cpuId As String = "CPU_UNKNOWN"
            Dim motherboard As String = "MB_UNKNOWN"
            Dim uuid As String = "UUID_UNKNOWN"

            ' Carte mère
            Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
            ' With several instances the last non-null serial wins.
            For Each obj As ManagementObject In searcher.Get()
                If obj("SerialNumber") IsNot Nothing Then
                    motherboard = obj("SerialNumber").ToString().Trim()
                End If
            Next

            ' CPU
            Dim searcherCpu As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            For Each obj As ManagementObject In searcherCpu.Get()
                If obj("ProcessorId") IsNot Nothing Then
                    cpuId = obj("ProcessorId").ToString().Trim()
                End If
            Next

            Try
                Dim disk As New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
                disk.Get()
                If disk("VolumeSerialNumber") IsNot Nothing Then
                    uuid = disk("VolumeSerialNumber").ToString().Trim()
                End If
            Catch
                uuid = "UUID_ERROR"
            End Try

            ' Réduction des valeurs "fake"
            If motherboard.Contains("Default string") Then motherboard = "MU_UNKNOWN"
            ' The test ignores case, and because the fingerprint is hashed into the key, changing
            ' any replacement text here changes the expected key on every machine it applies to.
            If cpuId.ToUpper().Contains("FAKE_CPU") OrElse cpuId.ToUpper().Contains("CPU_UNKNOWN") Then cpuId = "CPU_UNKNOWN"

            Return motherboard & "|" & cpuId & "|" & uuid

        Catch ex As Exception
            Return "HWID_ERROR"
        End Try
    End Function

    ''' <summary>
    ''' Appends the salt parts and ProductName to the input, hashes the UTF-8 bytes with SHA-256,
    ''' and keeps the first 16 of the 44 Base64 characters in upper case. The same fingerprint and
    ''' product name always yield the same key.
    ''' </summary>
    Function GenererCle(input As String) As String
        Dim appName As String = My.Application.Info.ProductName
        Dim SALT As String = "<LICENCE_SALT>"
        Dim SUFFIX As String = "<LICENCE_SALT_SUFFIX>"
        Dim INT As String = appName
        Dim fullSalt As String = SALT & SUFFIX & INT
        Dim fullInput As String = input & fullSalt
        Dim bytes = System.Text.Encoding.UTF8.GetBytes(fullInput)

        Dim sha = System.Security.Cryptography.SHA256.Create()
        Dim hash = Convert.ToBase64String(sha.ComputeHash(bytes))
        Return hash.Substring(0, 16).ToUpper()
    End Function

    Function EnvoyerDemandeDemarrage(nom As String, prenom As String, email As String) As Boolean
        Dim appName As String = My.Application.Info.ProductName
        Dim hardwareId As String = GetHardwareID()

        ' Stops before any network call when the fingerprint is unavailable, so no request carries
        ' HWID_ERROR.
        If hardwareId = "HWID_ERROR" Then
            MsgBox("Impossible de récupérer la configuration matérielle.")
            Return False
        End If

        Try
            ' Accepts a server certificate only when there are no SSL policy errors; the setting
            ' stays in force for later requests in the process.
            ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, sslPolicyErrors) sslPolicyErrors = SslPolicyErrors.None
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
            Using client As New WebClient()
                Dim data As New NameValueCollection()
                data("first_name") = prenom.Trim()
                data("last_name") = nom.Trim()
                data("email") = email.Trim()
                data("cpu_id") = hardwareId.Trim()
                ' The product name is lowercased here but sent unchanged by checkLIcence.
                data("app_name") = appName.Trim().ToLower()

                ' On Met-à-jour l'url du site pour la prod
                Dim responseBytes = client.UploadValues(My.Settings.urlLicence & "ask-license", "POST", data)
                Dim responseJson = System.Text.Encoding.UTF8.GetString(responseBytes)

                Dim response As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(responseJson)
                ' Status is read with a capital S and message in lower case; a missing key gives
                ' Nothing rather than an error.
                Dim Status As String = response("Status")?.ToString()
                Dim Message As String = response("message")?.ToString()

                If Status = "success" Then
                    MessageBox.Show("Demande envoyée avec succès. Confirmez votre adresse mail, puis le mail contenant votre clé de déverrouillage arrivera. Fermez cette fenêtre pour la saisir dans le logiciel. Si vous n'avez rien reçu, vérifiez votre dossier spam. Vous pouvez aussi renvoyer le mail de confirmation via le site web.", "Succès", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                ElseIf Status = "already_exists" Then
                    MessageBox.Show(Message + "licence déjà existante |n Veuillez la saisir dans le logiciel et vérifiez aussi votre boite spam.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                Else
                    ' Any status other than success or already_exists ends the whole process
                    ' instead of returning to the caller.
                    MessageBox.Show("Erreur inconnue : " + Message, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Environment.Exit(0)
                    Return False
                End If
            End Using

        Catch ex As Exception
            MsgBox("Erreur lors de l'envoi de la demande : " & ex.Message)
            Return False
        End Try

    End Function




    ''' <summary>
    ''' Returns False without a network call when no key is saved; otherwise it returns True only
    ''' when the service answers success and is_valid converts to True.
    ''' </summary>
    Function checkLIcence() As Boolean
        ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, sslPolicyErrors) sslPolicyErrors = SslPolicyErrors.None
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
        Try
            Dim licence As String = My.Settings.licence
            Dim appName As String = My.Application.Info.ProductName
            If String.IsNullOrWhiteSpace(licence) Then
                Return False
            End If
            Using webClient As New WebClient()
                Dim param As New NameValueCollection()
                param.Add("license_key", licence)
                param.Add("app_name", appName)
                Dim responseFromUrl As Byte() = webClient.UploadValues(My.Settings.urlLicence & "check-license", "POST", param)
                Dim response As Newtonsoft.Json.Linq.JObject = CType(Newtonsoft.Json.JsonConvert.DeserializeObject(System.Text.Encoding.UTF8.GetString(responseFromUrl)), Newtonsoft.Json.Linq.JObject)
                ' A reply without Status throws here and lands in the catch below, which shows the
                ' message and returns False.
                If response("Status").ToString() = "success" Then
                    Dim isValid As Boolean = CBool(response("is_valid"))
                    If isValid = True Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    MessageBox.Show("Licence invalide : " & Environment.NewLine & response("message").ToString(), "Erreur License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Erreur lors de la vérification de la licence : " & Environment.NewLine & Environment.NewLine & ex.Message, "Erreur License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

End Module
End Namespace
