' Stand-in for the maker's framework Jallavik.Framework (not available): looks after the client area of an MDI
' parent window (its background image and border).
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace Jallavik.Framework.UI

    Public Class MdiClientController
        Inherits Component

        Private frmParent As Form
        Private imgBack As Image
        Private enBorder As BorderStyle = BorderStyle.Fixed3D

        Public Property BorderStyle As BorderStyle
            Get
                Return enBorder
            End Get
            Set(value As BorderStyle)
                enBorder = value
                priApply()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return imgBack
            End Get
            Set(value As Image)
                imgBack = value
                priApply()
            End Set
        End Property

        ''' <summary>The MDI parent; its client area is found once the form is an MDI container.</summary>
        Public Property ParentForm As Form
            Get
                Return frmParent
            End Get
            Set(value As Form)
                If frmParent IsNot Nothing Then
                    RemoveHandler frmParent.ControlAdded, AddressOf priParent_Changed
                    RemoveHandler frmParent.HandleCreated, AddressOf priParent_Changed
                End If
                frmParent = value
                If frmParent IsNot Nothing Then
                    AddHandler frmParent.ControlAdded, AddressOf priParent_Changed
                    AddHandler frmParent.HandleCreated, AddressOf priParent_Changed
                End If
                priApply()
            End Set
        End Property

        Private Sub priParent_Changed(sender As Object, e As EventArgs)
            priApply()
        End Sub

        Private ReadOnly Property MdiClient As MdiClient
            Get
                If frmParent Is Nothing Then Return Nothing
                Return frmParent.Controls.OfType(Of MdiClient).FirstOrDefault
            End Get
        End Property

        Private Sub priApply()
            Dim mdi As MdiClient = MdiClient
            If mdi Is Nothing Then Exit Sub
            mdi.BackgroundImage = imgBack
            mdi.BackgroundImageLayout = ImageLayout.Center
            ' The border of the client area is a window style, set through Win32 where there is one.
            If mdi.IsHandleCreated AndAlso Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Dim iStyle As Integer = GetWindowLong(mdi.Handle, GWL_EXSTYLE)
                iStyle = If(enBorder = BorderStyle.Fixed3D, iStyle Or WS_EX_CLIENTEDGE, iStyle And Not WS_EX_CLIENTEDGE)
                SetWindowLong(mdi.Handle, GWL_EXSTYLE, iStyle)
                SetWindowPos(mdi.Handle, IntPtr.Zero, 0, 0, 0, 0, SWP_FRAMECHANGED Or SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOZORDER)
            End If
        End Sub

        Private Const GWL_EXSTYLE As Integer = -20
        Private Const WS_EX_CLIENTEDGE As Integer = &H200
        Private Const SWP_NOSIZE As Integer = &H1, SWP_NOMOVE As Integer = &H2, SWP_NOZORDER As Integer = &H4, SWP_FRAMECHANGED As Integer = &H20

        <DllImport("user32.dll")>
        Private Shared Function GetWindowLong(hWnd As IntPtr, nIndex As Integer) As Integer
        End Function
        <DllImport("user32.dll")>
        Private Shared Function SetWindowLong(hWnd As IntPtr, nIndex As Integer, dwNewLong As Integer) As Integer
        End Function
        <DllImport("user32.dll")>
        Private Shared Function SetWindowPos(hWnd As IntPtr, hWndInsertAfter As IntPtr, X As Integer, Y As Integer, cx As Integer, cy As Integer, uFlags As Integer) As Boolean
        End Function

    End Class

End Namespace
