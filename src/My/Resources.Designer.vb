Namespace My.Resources

    '''<summary>
    '''  The strings of the resources "DAmp.Resources" that the forms read through My.Resources.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property LangBtnapply() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangBtnapply", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangBtnCancel() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangBtnCancel", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangBtnOk() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangBtnOk", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAACExt() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAACExt", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAllowOpen() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAllowOpen", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAnimGIF() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAnimGIF", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAudioCD() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAudioCD", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAudioExt() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAudioExt", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAudioName() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAudioName", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAutohighlight() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAutohighlight", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptAutoscroll() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptAutoscroll", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptCache() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptCache", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptCDAutoplay() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptCDAutoplay", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptCDDetect() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptCDDetect", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptClear() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptClear", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptCoreName() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptCoreName", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptFolders() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptFolders", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptFoldersDescription() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptFoldersDescription", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptGeneral() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptGeneral", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptGetInfo() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptGetInfo", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptITPCList() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptITPCList", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptLoad() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptLoad", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptLocalName() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptLocalName", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptLoopAll() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptLoopAll", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptM3UPList() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptM3UPList", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptMinimize() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptMinimize", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptMSN() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptMSN", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptMSNNotify() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptMSNNotify", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptName() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptName", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptOGGExt() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptOGGExt", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptPath() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptPath", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptPlgDescription() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptPlgDescription", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptPlugins() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptPlugins", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptRecursive() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptRecursive", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptRemove() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptRemove", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSkinAuthor() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSkinAuthor", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSkinName() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSkinName", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSkinPreview() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSkinPreview", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSkins() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSkins", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrum() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrum", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumCircles() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumCircles", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumDefault() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumDefault", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumDots() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumDots", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumNothing() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumNothing", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumOsc() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumOsc", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumRB1() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumRB1", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumRB2() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumRB2", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptSpectrumSolid() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptSpectrumSolid", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptVideoAnim() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptVideoAnim", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptVideoExt() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptVideoExt", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptVideoName() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptVideoName", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptWMAExt() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptWMAExt", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangOptWMPList() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangOptWMPList", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangSkinVersion() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangSkinVersion", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property LangSpecStyle() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("LangSpecStyle", ResourceAccessor.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property ntfrmD2() As String
            Get
                Return ResourceAccessor.GetResourceManager().GetString("ntfrmD2", ResourceAccessor.GetCulture())
            End Get
        End Property
    End Module
End Namespace
