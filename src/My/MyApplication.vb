Namespace My
Partial Friend Class MyApplication

    ''' <summary>
    ''' The application framework raises this on each network change, and the new availability is
    ''' passed straight on.
    ''' </summary>
    Private Sub MyApplication_NetworkAvailabilityChanged(sender As Object, e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
        Me.SetConnectionStatus(e.IsNetworkAvailable)
    End Sub

    Public Sub SetConnectionStatus(connected As Boolean)
        Try
            With myNetwork
                If connected Then
                    ' The profile is sent before the icon changes, so if KirimProfil throws, the
                    ' empty Catch swallows it and the icon keeps its old state.
                    KirimProfil()
                    .Image = My.Resources.connected.ToBitmap
                Else
                    .Image = My.Resources.disconnected.ToBitmap
                End If
            End With

        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
