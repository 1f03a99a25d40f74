Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase


        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand80Hz() As Integer
            Get
                Return CType(Me("EqualizerBand80Hz"),Integer)
            End Get
            Set
                Me("EqualizerBand80Hz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand170Hz() As Integer
            Get
                Return CType(Me("EqualizerBand170Hz"),Integer)
            End Get
            Set
                Me("EqualizerBand170Hz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand310Hz() As Integer
            Get
                Return CType(Me("EqualizerBand310Hz"),Integer)
            End Get
            Set
                Me("EqualizerBand310Hz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand600Hz() As Integer
            Get
                Return CType(Me("EqualizerBand600Hz"),Integer)
            End Get
            Set
                Me("EqualizerBand600Hz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand1kHz() As Integer
            Get
                Return CType(Me("EqualizerBand1kHz"),Integer)
            End Get
            Set
                Me("EqualizerBand1kHz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand3kHz() As Integer
            Get
                Return CType(Me("EqualizerBand3kHz"),Integer)
            End Get
            Set
                Me("EqualizerBand3kHz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand6kHz() As Integer
            Get
                Return CType(Me("EqualizerBand6kHz"),Integer)
            End Get
            Set
                Me("EqualizerBand6kHz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand12kHz() As Integer
            Get
                Return CType(Me("EqualizerBand12kHz"),Integer)
            End Get
            Set
                Me("EqualizerBand12kHz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand14kHz() As Integer
            Get
                Return CType(Me("EqualizerBand14kHz"),Integer)
            End Get
            Set
                Me("EqualizerBand14kHz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property EqualizerBand16kHz() As Integer
            Get
                Return CType(Me("EqualizerBand16kHz"),Integer)
            End Get
            Set
                Me("EqualizerBand16kHz") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EQEnable() As Boolean
            Get
                Return CType(Me("EQEnable"),Boolean)
            End Get
            Set
                Me("EQEnable") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EQWindow() As Boolean
            Get
                Return CType(Me("EQWindow"),Boolean)
            End Get
            Set
                Me("EQWindow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property EQReverb() As Integer
            Get
                Return CType(Me("EQReverb"),Integer)
            End Get
            Set
                Me("EQReverb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PLWindow() As Boolean
            Get
                Return CType(Me("PLWindow"),Boolean)
            End Get
            Set
                Me("PLWindow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("407, 232")>  _
        Public Property PLSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("PLSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("PLSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("398, 146")>  _
        Public Property PLLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("PLLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("PLLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("123, 146")>  _
        Public Property MLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("MLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("MLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("123, 262")>  _
        Public Property EQLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("EQLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("EQLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("123, 378")>  _
        Public Property VLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("VLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("VLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MLoop() As Boolean
            Get
                Return CType(Me("MLoop"),Boolean)
            End Get
            Set
                Me("MLoop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MShuffle() As Boolean
            Get
                Return CType(Me("MShuffle"),Boolean)
            End Get
            Set
                Me("MShuffle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property PLCurrent() As Integer
            Get
                Return CType(Me("PLCurrent"),Integer)
            End Get
            Set
                Me("PLCurrent") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PLFolder() As String
            Get
                Return CType(Me("PLFolder"),String)
            End Get
            Set
                Me("PLFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PLFile() As String
            Get
                Return CType(Me("PLFile"),String)
            End Get
            Set
                Me("PLFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PLMediaFolder() As String
            Get
                Return CType(Me("PLMediaFolder"),String)
            End Get
            Set
                Me("PLMediaFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GMinimize() As Boolean
            Get
                Return CType(Me("GMinimize"),Boolean)
            End Get
            Set
                Me("GMinimize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GAutoScroll() As Boolean
            Get
                Return CType(Me("GAutoScroll"),Boolean)
            End Get
            Set
                Me("GAutoScroll") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GAutoHighlight() As Boolean
            Get
                Return CType(Me("GAutoHighlight"),Boolean)
            End Get
            Set
                Me("GAutoHighlight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GMultiSelect() As Boolean
            Get
                Return CType(Me("GMultiSelect"),Boolean)
            End Get
            Set
                Me("GMultiSelect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GVideo() As Boolean
            Get
                Return CType(Me("GVideo"),Boolean)
            End Get
            Set
                Me("GVideo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GCDDetect() As Boolean
            Get
                Return CType(Me("GCDDetect"),Boolean)
            End Get
            Set
                Me("GCDDetect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GCDPlay() As Boolean
            Get
                Return CType(Me("GCDPlay"),Boolean)
            End Get
            Set
                Me("GCDPlay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GCache() As Boolean
            Get
                Return CType(Me("GCache"),Boolean)
            End Get
            Set
                Me("GCache") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property OTab() As Integer
            Get
                Return CType(Me("OTab"),Integer)
            End Get
            Set
                Me("OTab") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GLoop() As Boolean
            Get
                Return CType(Me("GLoop"),Boolean)
            End Get
            Set
                Me("GLoop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property SSpecStyle() As Integer
            Get
                Return CType(Me("SSpecStyle"),Integer)
            End Get
            Set
                Me("SSpecStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\Plugins")>  _
        Public Property MPluginFolder() As String
            Get
                Return CType(Me("MPluginFolder"),String)
            End Get
            Set
                Me("MPluginFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("*.aif;*.afc;*.flac;*.ape;*.apl;*.mp3;*.wav;*.wv;*.wma;*.ogg")>  _
        Public Property MAudioExt() As String
            Get
                Return CType(Me("MAudioExt"),String)
            End Get
            Set
                Me("MAudioExt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("*.mov;*.avi;*.flv;*.mkv;*.mpg;*.mpeg;*.mp4;*.wmv")>  _
        Public Property MVideoExt() As String
            Get
                Return CType(Me("MVideoExt"),String)
            End Get
            Set
                Me("MVideoExt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MRecursive() As Boolean
            Get
                Return CType(Me("MRecursive"),Boolean)
            End Get
            Set
                Me("MRecursive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""h"& _ 
            "ttp://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSc"& _ 
            "hema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Classical,0,12,12,12,12,12,12,8,8,8,6</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Club,0,12,1"& _ 
            "2,14,16,16,16,14,12,12,12</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Dance,0,18,16,13,12,12,10,9,9,12,12</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <str"& _ 
            "ing>Default,0,12,12,12,12,12,12,12,12,12,12</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Full Bass,0,18,18,18,16,13,9,7,6,5,5</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <s"& _ 
            "tring>Full Bass &amp; Treble,0,15,14,12,8,9,13,15,16,18,18</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Full Treble,0,6,6,6,8,13,15,24,24,24,24</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>L"& _ 
            "aptop Speakers/Headphones,0,14,18,14,10,11,12,14,18,20,22</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Large Hall,0,18,18,15,15,12,8,8,8,12,12</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>L"& _ 
            "ive,0,8,12,14,15,16,16,15,14,14,13</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Party,0,15,15,12,12,12,12,12,12,15,15</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string"& _ 
            ">Pop,0,11,14,15,16,14,11,10,10,10,10</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Reggae,0,16,14,8,7,9,13,17,18,18,18</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>R"& _ 
            "ock,0,12,12,11,8,12,15,15,12,12,12</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Ska,0,11,10,10,11,14,15,17,17,18,17</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Sof"& _ 
            "t,0,15,13,11,10,11,13,15,16,17,18</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Soft Rock,0,15,15,14,12,10,9,10,11,12,18</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Te"& _ 
            "chno,0,17,16,12,8,8,12,17,18,18,18</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property EQPresets() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("EQPresets"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("EQPresets") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""h"& _ 
            "ttp://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSc"& _ 
            "hema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>\plugins\basswma.dll</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>\plugins\bassfl"& _ 
            "ac.dll</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>\plugins\bass_dshow.dll</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>\plugins\basscd.d"& _ 
            "ll</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>\plugins\basswv.dll</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>\plugins\bas"& _ 
            "s_ape.dll</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property MPluginFiles() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("MPluginFiles"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("MPluginFiles") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GeneralMsn() As Boolean
            Get
                Return CType(Me("GeneralMsn"),Boolean)
            End Get
            Set
                Me("GeneralMsn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\Skins\Default\Default.skn")>  _
        Public Property SkinFile() As String
            Get
                Return CType(Me("SkinFile"),String)
            End Get
            Set
                Me("SkinFile") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.DAmp.My.MySettings
            Get
                Return Global.DAmp.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
