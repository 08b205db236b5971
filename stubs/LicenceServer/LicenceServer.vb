' Stand-in for the licence server, which can't be had here: an HttpListener on 127.0.0.1, at the port
' given as argument, that always refuses. It issues no key and never answers is_valid true.
Public Module LicenceServer

    Sub Main(args As String())
        Demarrer(CInt(args(0)))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Function Demarrer(port As Integer) As Net.HttpListener
        Dim ecoute As New Net.HttpListener()
        ecoute.Prefixes.Add("http://127.0.0.1:" & port & "/")
        ecoute.Start()
        ecoute.BeginGetContext(AddressOf Repondre, ecoute)
        Return ecoute
    End Function

    Private Sub Repondre(attente As IAsyncResult)
        Dim ecoute = CType(attente.AsyncState, Net.HttpListener)
        If Not ecoute.IsListening Then Return
        Dim contexte = ecoute.EndGetContext(attente)
        ecoute.BeginGetContext(AddressOf Repondre, ecoute)

        Dim requete = contexte.Request
        Using lecteur As New IO.StreamReader(requete.InputStream)
            Console.WriteLine(requete.HttpMethod & " " & requete.Url.AbsolutePath & " " & lecteur.ReadToEnd())
        End Using
        Dim corps As String = Nothing
        If requete.HttpMethod = "POST" Then
            Select Case requete.Url.AbsolutePath
                Case "/api/ask-license"
                    corps = "{""Status"":""error"",""message"":""Demande refusée : ce serveur ne délivre aucune licence.""}"
                Case "/api/check-license"
                    corps = "{""Status"":""success"",""is_valid"":false}"
            End Select
        End If

        Dim reponse = contexte.Response
        If corps Is Nothing Then
            reponse.StatusCode = 404
        Else
            Dim octets = Text.Encoding.UTF8.GetBytes(corps)
            reponse.ContentType = "application/json; charset=utf-8"
            reponse.OutputStream.Write(octets, 0, octets.Length)
        End If
        reponse.Close()
    End Sub

End Module
