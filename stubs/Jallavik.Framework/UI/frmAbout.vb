' Stand-in for the maker's framework Jallavik.Framework (not available): the About window (program name and
' version, logo, web site).
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.UI

    Public Class frmAbout
        Inherits Form

        Private ReadOnly picLogo As New PictureBox With {.Dock = DockStyle.Left, .Width = 276, .SizeMode = PictureBoxSizeMode.CenterImage}
        Private ReadOnly lnkURL As New LinkLabel With {.Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleLeft}

        Public Sub New()
            Text = BaseApp.GetString("Informazioni su") & " " & BaseApp.Current.WindowsTitle
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(640, 300)
            Dim labTitle As New Label With {.Dock = DockStyle.Top, .Height = 40, .Font = New Font(Font.FontFamily, 14, FontStyle.Bold),
                                            .Text = BaseApp.Current.WindowsTitle, .TextAlign = ContentAlignment.MiddleLeft}
            Dim labVersion As New Label With {.Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleLeft,
                                              .Text = BaseApp.GetString("Versione") & " " & Core.clFrameworkSettings.ProgramAssembly.GetName().Version.ToString}
            Dim buOK As New Button With {.Text = BaseApp.GetString("OK"), .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Dim panText As New Panel With {.Dock = DockStyle.Fill, .Padding = New Padding(12)}
            panText.Controls.AddRange(New Control() {buOK, lnkURL, labVersion, labTitle})
            Controls.Add(panText)
            Controls.Add(picLogo)
            AcceptButton = buOK
            AddHandler lnkURL.LinkClicked, Sub() BaseApp.OpenURL(lnkURL.Text)
        End Sub

        ''' <summary>The small logo becomes the window icon, the large one is shown.</summary>
        Public Sub SetImages(imgSmall As Image, imgLarge As Image)
            If imgSmall IsNot Nothing Then Icon = Icon.FromHandle(New Bitmap(imgSmall).GetHicon)
            picLogo.Image = imgLarge
        End Sub

        ''' <summary>The web site shown as a link.</summary>
        Public Property URL As String
            Get
                Return lnkURL.Text
            End Get
            Set(value As String)
                lnkURL.Text = value
            End Set
        End Property

    End Class

End Namespace
