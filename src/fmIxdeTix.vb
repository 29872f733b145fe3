Option Explicit On

Public Class fmIxdeTix

#Region " Web Browsing Management "

    Private Sub webIxdeTix_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles webIxdeTix.Navigated
        Me.cboURLAddress.Text = Me.webIxdeTix.Url.ToString
        ' Setting Text selects a matching history entry if there is one, so an index of -1 means
        ' this URL is new; it is added only then, which keeps duplicates out of the list.
        If Me.cboURLAddress.SelectedIndex = -1 Then
            Me.cboURLAddress.Items.Add(Me.webIxdeTix.Url.ToString)
        End If
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Call GoNavigate(Me.cboURLAddress.Text)
    End Sub

    Private Sub GoNavigate(ByVal urlAddress As String)
        ' Empty input and about:blank start no navigation.
        If String.IsNullOrEmpty(urlAddress) Then
            Return
        End If
        If urlAddress.Equals("about:blank") Then
            Return
        End If
        If Not urlAddress.StartsWith("http://") And _
           Not urlAddress.StartsWith("https://") Then

            urlAddress = "http://" + urlAddress

        End If
        ' Text that cannot form a Uri is silently ignored.
        Try
            Me.webIxdeTix.Navigate(New Uri(urlAddress))
        Catch ex As System.UriFormatException
            Return
        End Try
    End Sub

#End Region

End Class
