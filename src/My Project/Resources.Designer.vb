' My.Resources in the shape the resource designer generates (written by hand: the SDK build runs no designer).
Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Jallavik.ADR.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property adrLogo256() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("adrLogo256"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property adrLogo32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("adrLogo32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcAll16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcAll16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcAll24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcAll24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcAll32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcAll32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcCER16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcCER16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcCER24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcCER24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcCER32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcCER32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcCLA16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcCLA16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcCLA24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcCLA24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcCLA32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcCLA32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcESE16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcESE16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcESE24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcESE24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcESE32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcESE32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcONU16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcONU16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcONU24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcONU24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcONU32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcONU32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcTRA16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcTRA16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arcTRA24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("arcTRA24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArcTRA32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArcTRA32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property azTMP16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("azTMP16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property azTMP24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("azTMP24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property azTMP32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("azTMP32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property azTMP48() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("azTMP48"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bookInfos16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("bookInfos16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bookInfos24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("bookInfos24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clock16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("clock16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property criticals16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("criticals16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Disclaimer1() As String
            Get
                Return ResourceManager.GetString("Disclaimer1")
            End Get
        End Property

        Friend ReadOnly Property Disclaimer2() As String
            Get
                Return ResourceManager.GetString("Disclaimer2")
            End Get
        End Property

        Friend ReadOnly Property docCER16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docCER16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docCER24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docCER24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docCER32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docCER32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docCLA16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docCLA16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docCLA24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docCLA24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docESE16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docESE16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docESE24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docESE24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docESE32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docESE32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docONU16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docONU16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docONU24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docONU24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docONU32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docONU32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docXXX16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docXXX16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docXXX24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("docXXX24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face01() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face01"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face02() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face02"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face03() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face03"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FCs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("FCs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FOs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("FOs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frmADRICO() As Icon
            Get
                Return CType(ResourceManager.GetObject("frmADRICO"), Icon)
            End Get
        End Property

        Friend ReadOnly Property frmLogin16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("frmLogin16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frmLogin32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("frmLogin32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frmProAzienda() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("frmProAzienda"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frmProLogos32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("frmProLogos32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frmTranslator() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("frmTranslator"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Home32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Home32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeArchCER72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeArchCER72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeArchCLA72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeArchCLA72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeArchESE72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeArchESE72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeArchONU72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeArchONU72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeETI72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeETI72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeFooter() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeFooter"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeHeader() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeHeader"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeHeaderEN() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeHeaderEN"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeNewCER72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeNewCER72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeNewESE72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeNewESE72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeNewONU72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeNewONU72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeNewRPT72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeNewRPT72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeNOR72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeNOR72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeRSS72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeRSS72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeRubrica72() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeRubrica72"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property homeSelect128x80() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("homeSelect128x80"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property infos16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("infos16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loader02() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("loader02"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Materia16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Materia16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuFileBackupDBs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuFileBackupDBs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuFilePrintSetups16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuFilePrintSetups16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuFileRestoreDBs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuFileRestoreDBs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuFolderUpdates16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuFolderUpdates16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuHelpIndexs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuHelpIndexs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuHelpSearchs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuHelpSearchs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuHelpSuggerimenti() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuHelpSuggerimenti"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuLocale() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuLocale"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuLocaleENs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuLocaleENs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuLocaleITs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuLocaleITs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuSearchs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuSearchs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuToolCnnOptionss16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuToolCnnOptionss16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuToolsProxySettings16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuToolsProxySettings16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuWinBottom() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuWinBottom"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuWinLeft() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuWinLeft"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuWinRight() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuWinRight"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mnuWinTop() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("mnuWinTop"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Normativa24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Normativa24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property palettes16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("palettes16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pannello1() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pannello1"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pannello2() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pannello2"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PRW_acquatico() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("PRW_acquatico"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rifiuto16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rifiuto16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rootCERs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("rootCERs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rptONUs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("rptONUs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rptONUs32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("rptONUs32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rptSample() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("rptSample"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrAdds16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrAdds16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrAdds32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrAdds32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrBugs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrBugs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrCheckUpdates16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrCheckUpdates16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrClassAvas32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrClassAvas32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrClona() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrClona"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrConnects16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrConnects16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrCopys16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrCopys16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrCopys32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrCopys32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrCuts16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrCuts16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrDels16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrDels16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrDels32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrDels32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrDocInfos32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrDocInfos32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrEdit() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrEdit"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrEditAziendas16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrEditAziendas16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrEditAziendas32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrEditAziendas32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrEti() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrEti"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrEtis32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrEtis32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrExports16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrExports16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrExports32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrExports32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrFilter() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrFilter"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrFind() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrFind"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrGoBack() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrGoBack"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrGoBacks24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrGoBacks24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrGoForward() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrGoForward"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrGoForwards24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrGoForwards24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrHelps16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrHelps16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrHome() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrHome"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrLogo() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrLogo"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewAziendas16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewAziendas16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewAziendas32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewAziendas32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocCERs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocCERs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocCERs32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocCERs32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocCERs48() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocCERs48"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocCLAs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocCLAs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocESEs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocESEs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocESEs32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocESEs32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocONUs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocONUs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocONUs32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocONUs32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocONUs48() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocONUs48"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNewDocXXXs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNewDocXXXs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNormas16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNormas16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrNormativa16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrNormativa16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrOpacity() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrOpacity"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPastes16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPastes16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPDF() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPDF"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPrintPreviews16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPrintPreviews16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPrintPreviews32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPrintPreviews32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPrints16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPrints16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPrints32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPrints32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPro01s32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPro01s32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrPros16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrPros16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrRedos16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrRedos16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrRedos32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrRedos32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrRSS() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrRSS"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrRSSs32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrRSSs32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrRubrica() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrRubrica"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrRubricas32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrRubricas32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrSaveAlls16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrSaveAlls16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrSaveAlls32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrSaveAlls32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrSaves16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrSaves16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrSaves32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrSaves32"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrSetNulls16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrSetNulls16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrTool() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrTool"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrUndos16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrUndos16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinCascade() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinCascade"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinCascades24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinCascades24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinClose() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinClose"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinCloseAll() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinCloseAll"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinCloseAlls24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinCloseAlls24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinCloses24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinCloses24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinOri() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinOri"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinOris24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinOris24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinVer() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinVer"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tbrWinVers24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("tbrWinVers24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UpdZZZs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("UpdZZZs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property URLs16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("URLs16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property URLs24() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("URLs24"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WarningHS() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("WarningHS"), Bitmap)
            End Get
        End Property
    End Module
End Namespace
