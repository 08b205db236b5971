Namespace My

    Partial Friend Class MyApplication

        ' Sans licence valide, la demande de licence s'ouvre, et la fenêtre principale ne s'ouvre
        ' que si une clé valide y a été saisie.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If Not spinlink.checkLIcence() Then
                Using frm As New spinlink.FrmDemandeLicence()
                    e.Cancel = frm.ShowDialog() <> DialogResult.OK
                End Using
            End If
        End Sub

    End Class
End Namespace
