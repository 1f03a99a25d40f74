'''<summary>
'''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")> _
Friend Module ResourceAccessor

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
    '''</summary>
    Friend Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DAmp.Resources", GetType(ResourceAccessor).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function

    '''<summary>
    '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
    '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
    '''</summary>
    Friend Function GetCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function

    Friend Sub SetCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub

    Friend Function GetBlindImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Pattern_blind", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetAboutImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BOX_BLUEPRINT", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetEjectImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BOX_PAPER", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetCloseImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BOX_WOOD", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetHelpContentsImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_INNER_BLUEPRINT", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetEqualizerImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_INNER_DISPLAY", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetHelpImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_INNER_HOME", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetOkImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_INNER_PAPER", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetOptionsImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_INNER_WOOD", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetPlaylistImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_INNER_WOOD_DMS", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetHelpIndexImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_INNER_WOOD_WHITE", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetSkinsImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_MS_BOX", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetSkinImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_MS_INNER", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetRemoveAllImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_PXP_BOX", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetSortByTimeImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_PXP_INNER", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetSortByTitleImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BG_WIN95_X", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetRemoveDeadImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BG_WIN98", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetAddFilesImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BG_WINAMP", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetAddFolderImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BG_WMP", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetLoadListImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BG_WMP9", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetNewListImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_BG_XP", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetRandomImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_FX_CHROME", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetSaveListImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_FX_GEM", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetRemoveSelectedImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PATTERN_FX_GEM2", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function
End Module
