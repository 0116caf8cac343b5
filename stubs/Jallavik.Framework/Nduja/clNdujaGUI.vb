' Stand-in for the maker's framework Jallavik.Framework (not available): online licence object.
' There is no licence server here: the product is never activated, and nothing can change that.
Namespace Jallavik.Framework.Nduja

    ''' <summary>The licence record; a product never activated has none.</summary>
    Public Class clNdujaLicence
        Public ReadOnly Property LicenceRow As DataRow
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Public Class clNdujaGUI
        Inherits Jallavik.Framework.Security.absSpicyGUI

        Private ReadOnly oLicence As New clNdujaLicence

        ''' <summary>Raised when the online status check ends (on the caller's thread).</summary>
        Public Event CheckOnlineNdujaKeyStatusCompleted As EventHandler(Of Jallavik.Framework.EventArgs(Of enNdujaKeyStatus))

        Public Sub New(sProductCode As String)
            MyBase.New(sProductCode)
        End Sub

        ''' <summary>When True the next CheckUpdates shows its outcome even if nothing was found.</summary>
        Public Property ForceEventDisplay As Boolean

        Public ReadOnly Property Nduja As clNdujaLicence
            Get
                Return oLicence
            End Get
        End Property

        Public ReadOnly Property WasabiKeyStatus As enWasabiKeyStatus
            Get
                Return enWasabiKeyStatus.NotSavedProductKey
            End Get
        End Property

        Public Overrides Function CheckActivation() As Boolean
            CheckOnlineStatus()
            Return MyBase.CheckActivation()
        End Function

        Public Overrides Sub CheckUpdates()
            If AutoUpdater IsNot Nothing Then AutoUpdater.CheckUpdates(ForceEventDisplay)
            ForceEventDisplay = False
            CheckOnlineStatus()
        End Sub

        ''' <summary>Renewal advice: never due for a product that was never activated.</summary>
        Public Function ShowAdvice() As Boolean
            Return False
        End Function

        ''' <summary>The activation cannot be done here: tells the user and answers False.</summary>
        Public Function ActivationWizard() As Boolean
            CheckOnlineStatus()
            ShowNotActivated()
            Return False
        End Function

        ''' <summary>With no licence server the check ends at once with "not activated".</summary>
        Private Sub CheckOnlineStatus()
            RaiseEvent CheckOnlineNdujaKeyStatusCompleted(Me, New Jallavik.Framework.EventArgs(Of enNdujaKeyStatus)(enNdujaKeyStatus.NotActivated))
        End Sub

    End Class

End Namespace
