' Stand-in for the maker's framework Jallavik.Framework (not available): the start-up splash window, a borderless
' window with the program's image and a status line.
Namespace Jallavik.Framework.UI.SplashScreen

    Public NotInheritable Class SplashScreen

        Private Shared frmSplash As Form
        Private Shared labStatus As Label

        ''' <summary>Shows the splash window with img (does not wait).</summary>
        Public Shared Sub ShowSplashScreen(img As Image)
            CloseForm()
            frmSplash = New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.CenterScreen,
                                       .ShowInTaskbar = False, .BackColor = Color.White}
            labStatus = New Label With {.Dock = DockStyle.Bottom, .Height = 24, .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(6, 0, 6, 0)}
            Dim pic As New PictureBox With {.Dock = DockStyle.Fill, .Image = img, .SizeMode = PictureBoxSizeMode.CenterImage}
            frmSplash.Controls.Add(pic)
            frmSplash.Controls.Add(labStatus)
            If img IsNot Nothing Then
                frmSplash.ClientSize = New Size(img.Width, img.Height + labStatus.Height)
            Else
                frmSplash.ClientSize = New Size(400, 250)
            End If
            frmSplash.Show()
            frmSplash.Refresh()
        End Sub

        ''' <summary>Writes the status line; nothing when no splash is shown.</summary>
        Public Shared Sub SetStatus(sText As String)
            If frmSplash Is Nothing Then Exit Sub
            labStatus.Text = sText
            labStatus.Refresh()
        End Sub

        ''' <summary>Closes the splash window, if any.</summary>
        Public Shared Sub CloseForm()
            If frmSplash Is Nothing Then Exit Sub
            frmSplash.Close()
            frmSplash.Dispose()
            frmSplash = Nothing
            labStatus = Nothing
        End Sub

    End Class

End Namespace
