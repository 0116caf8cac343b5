' Stand-in for the maker's framework Jallavik.Framework (not available): common part of the licence objects.
' There is no licence server here: the product is never activated, and nothing can change that.
Imports Jallavik.Framework.App
Imports Jallavik.Framework.AutoUpdater.Core

Namespace Jallavik.Framework.Security

    Public MustInherit Class absSpicyGUI
        Implements ISpicyGUI

        Private ReadOnly dicResource As New Dictionary(Of String, Object)
        Private oUpdater As absAutoupdater
        ''' <summary>Product code the activation is asked for.</summary>
        Protected sProductCode As String

        Protected Sub New(sProductCode As String)
            Me.sProductCode = sProductCode
        End Sub

        Public ReadOnly Property Resource As IDictionary(Of String, Object) Implements ISpicyGUI.Resource
            Get
                Return dicResource
            End Get
        End Property

        ''' <summary>When True the next check shows the buy/renew advice even if not due.</summary>
        Public Property ForceAdvice As Boolean

        ''' <summary>
        ''' Always False: no licence server answers here, so the product stays not activated. The
        ''' user is told so.
        ''' </summary>
        Public Overridable Function CheckActivation() As Boolean Implements ISpicyGUI.CheckActivation
            ShowNotActivated()
            Return False
        End Function

        Protected Sub ShowNotActivated()
            MessageBox.Show(String.Format(BaseApp.GetString("Il prodotto {0} non è attivato e qui non può essere attivato: non c'è un server delle licenze."), sProductCode),
                            BaseApp.GetString("Attivazione"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

        Public Overridable Sub CheckUpdates() Implements ISpicyGUI.CheckUpdates
            If AutoUpdater IsNot Nothing Then AutoUpdater.CheckUpdates(False)
        End Sub

        ''' <summary>The framework's updater, created on first use.</summary>
        Public ReadOnly Property AutoUpdater As absAutoupdater Implements ISpicyGUI.AutoUpdater
            Get
                If oUpdater Is Nothing Then oUpdater = absAutoupdater.CreateDefault()
                Return oUpdater
            End Get
        End Property

        ''' <summary>A product never activated has no licence, demo, renewal or grace days.</summary>
        Public Function LeftDays(Optional sCounter As String = "") As Integer Implements ISpicyGUI.LeftDays
            Return 0
        End Function

        ''' <summary>A product never activated is not a demo either.</summary>
        Public ReadOnly Property IsDemo As Boolean Implements ISpicyGUI.IsDemo
            Get
                Return False
            End Get
        End Property

    End Class

End Namespace
