' Stand-in for System.Management (WMI), which Mono lacks: only the members that ModuleLicence calls,
' answering from this machine's files. It is not Microsoft's library.
Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly classe As String

        ' Seule la forme "SELECT * FROM <classe>" est lue.
        Public Sub New(query As String)
            classe = query.Substring(query.ToUpperInvariant().LastIndexOf(" FROM ") + 6).Trim()
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim obj As New ManagementObject(classe)
            obj.Get()
            Return New List(Of ManagementObject) From {obj}
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly chemin As String
        Private ReadOnly proprietes As New Dictionary(Of String, Object)

        Public Sub New(path As String)
            chemin = path
        End Sub

        ' Win32_Processor : Linux ne donne pas d'identifiant de processeur, ProcessorId reste sans valeur.
        Public Sub [Get]()
            Select Case chemin
                Case "Win32_BaseBoard"
                    proprietes("SerialNumber") = Lire("/sys/class/dmi/id/board_serial")
                Case "Win32_LogicalDisk.DeviceID=""C:"""
                    Dim id = Lire("/etc/machine-id")
                    proprietes("VolumeSerialNumber") = If(id Is Nothing, Nothing, id.Substring(0, 8).ToUpperInvariant())
            End Select
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Dim valeur As Object = Nothing
                proprietes.TryGetValue(propertyName, valeur)
                Return valeur
            End Get
        End Property

        ' Un fichier illisible donne une propriété sans valeur, comme WMI pour une propriété absente.
        Private Shared Function Lire(fichier As String) As String
            Try
                Return IO.File.ReadAllText(fichier).Trim()
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

End Namespace
