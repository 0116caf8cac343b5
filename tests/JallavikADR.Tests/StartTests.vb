''' <summary>J01–J08: start-up, connection, licence, database version, login, console mode, language, exit.</summary>
<Collection("App")>
Public Class StartTests
    Private ReadOnly fx As AppFixture

    Public Sub New(fx As AppFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub ConsoleModeGivesZeroForTheSwitchAlone_And255WithMore()
        Assert.Equal(0, fx.App.StartConsoleApplication({"-c"}))
        Assert.Equal(255, fx.App.StartConsoleApplication({"-c", "x"}))
    End Sub

    <Fact>
    Public Sub StartUpConnectsToTheDatabaseAndReadsItsVersion()
        Assert.Equal(46, fx.App.EventMan.DBVersion)
        Assert.True(fx.App.LocaleDataSet.Tables.Contains("adrPericolo"))
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithTheWorkingCompany()
        Dim frm = fx.MainWindow()
        Assert.Equal("Jallavik ADR 3.2", Ui.Run(Function() frm.Text))
        Assert.Equal(fx.Query("SELECT TOP 1 RagioneSociale FROM Azienda").Rows(0)(0), Ui.Run(Function() frm.labAzienda.Text))
    End Sub
End Class
