Imports System.IO
Imports Jallavik.ADR.UI

''' <summary>J38–J43: UN search and report, data sheet editor, translation, sheet prints, classification editor.</summary>
<Collection("App")>
Public Class DataSheetTests
    Private ReadOnly fx As AppFixture

    Public Sub New(fx As AppFixture)
        Me.fx = fx
    End Sub

    ''' <summary>Lists the UN number alone in the window's grid (number box and Filter), as the user does.</summary>
    Private Shared Sub PickUN(grd As ucgrdONU, sONU As String)
        Ui.Run(Sub()
                   grd.CI = sONU
                   grd.buFind.PerformClick()
               End Sub)
        Ui.Pump()
    End Sub

    Private Function Sheet(g As Guid) As DataRow
        Dim dt = fx.Query("SELECT * FROM docScheda WHERE GUID = @p0", g)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    Private Function OpenChild(Of T As Form)(act As Action(Of mdiMain)) As T
        Dim main = fx.MainWindow()
        Return Ui.Run(Function()
                          act(main)
                          Application.DoEvents()
                          Return CType(main.ActiveMdiChild, T)
                      End Function)
    End Function

    <Fact>
    Public Sub FindUNAndCreateSheet_EditorOpensItAsONU_AndClosingWithYesSavesIt()
        Dim frm = OpenChild(Of frmCercaONU)(Sub(m) m.mnuFileNewMateria.PerformClick())
        Assert.False(Ui.Run(Function() frm.buDocMateria.Enabled))
        PickUN(frm.grdONU, "1203")
        Assert.Equal("1203", Ui.Run(Function() frm.uInfo.ONU))
        Assert.True(Ui.Run(Function() frm.buDocMateria.Enabled))

        Dim iBefore As Integer = CInt(fx.Query("SELECT COUNT(*) FROM docScheda WHERE Stato LIKE 'ON%'").Rows(0)(0))
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) frm.buDocMateria.PerformClick())
        Assert.True(Ui.Run(Function() frm.IsDisposed))
        Dim g As Guid = Ui.Run(Function() ed.GUIDDoc)
        Assert.Equal("ON$", Sheet(g)("Stato"))
        Assert.Equal("Rif. " & (iBefore + 1), Ui.Run(Function() ed.CI))
        Assert.Equal("ONU", Ui.Run(Function() ed.Stato))
        Assert.True(Ui.Run(Function() ed.isModi))

        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() ed.Close())
        Assert.True(Ui.Run(Function() ed.IsDisposed))
        Assert.Equal("ONU", Sheet(g)("Stato"))
        Assert.Equal("BENZINA", Sheet(g)("ONUDS"))
    End Sub
End Class
