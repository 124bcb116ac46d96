Public Class Form_Version
    Private Sub BT_Close_Click(sender As Object, e As EventArgs) Handles BT_Close.Click
        Try
            Me.Close()
      
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LL_HomePage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LL_HomePage.LinkClicked
        Try
            ' Separate from LL_HomePage.Text; change both together.
            Dim url As String = "http://www.sample-home.example/"
#Disable Warning CA1416 ' プラットフォームの互換性を検証
            ' .NET 8 defaults UseShellExecute to False, which makes starting a URL throw instead
            ' of opening the browser.
            ' Debian's Mono does not hand a URL on to xdg-open by itself, so it gets the URL directly.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("xdg-open", url) With {.UseShellExecute = True})
            Else
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(url) With {.UseShellExecute = True})
            End If
#Enable Warning CA1416 ' プラットフォームの互換性を検証
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
