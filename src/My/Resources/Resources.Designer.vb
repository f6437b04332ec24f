Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LordeTra.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AITrailerPaintJobIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AITrailerPaintJobIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AITrailersPaintJobsModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AITrailersPaintJobsModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_AI_Trailers_Paint_Jobs() As String
            Get
                Return ResourceManager.GetString("ATS_AI_Trailers_Paint_Jobs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_AI_Trailers_Paint_Jobs_Defs() As String
            Get
                Return ResourceManager.GetString("ATS_AI_Trailers_Paint_Jobs_Defs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Base_def_map_data_sii() As String
            Get
                Return ResourceManager.GetString("ATS_Base_def_map_data_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Base_economy_data_sii() As String
            Get
                Return ResourceManager.GetString("ATS_Base_economy_data_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Base_economy_data_xp_sii() As String
            Get
                Return ResourceManager.GetString("ATS_Base_economy_data_xp_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Base_initial_save_normal_game_sii() As String
            Get
                Return ResourceManager.GetString("ATS_Base_initial_save_normal_game_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Base_ui_adviser_sii() As String
            Get
                Return ResourceManager.GetString("ATS_Base_ui_adviser_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_AI_Trailers_Def() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_AI_Trailers_Def", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_AI_Trailers_Locations() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_AI_Trailers_Locations", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_Owned_Trailer_Def_Paintjob() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_Owned_Trailer_Def_Paintjob", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_Owned_Trailer_Positions() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_Owned_Trailer_Positions", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_Owned_Trailers_Def_List() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_Owned_Trailers_Def_List", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_Owned_Trailers_Def_scs_box() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_Owned_Trailers_Def_scs_box", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_Owned_Trailers_Def_scs_flatbed() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_Owned_Trailers_Def_scs_flatbed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_Positions() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_Positions", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Company_Logo_Truck_Accessories_List() As String
            Get
                Return ResourceManager.GetString("ATS_Company_Logo_Truck_Accessories_List", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Economy_Mod_Keys() As String
            Get
                Return ResourceManager.GetString("ATS_Economy_Mod_Keys", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ATS_Truck_Paintjob_Def() As String
            Get
                Return ResourceManager.GetString("ATS_Truck_Paintjob_Def", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CompanyLogoIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CompanyLogoIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CompanyLogoModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CompanyLogoModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ConfigFileIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConfigFileIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ConsoleIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConsoleIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DeveloperIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeveloperIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DriversAlpha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DriversAlpha", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DriversModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DriversModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EconomyIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EconomyIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EconomyModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EconomyModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_AI_Trailers_Paint_Jobs() As String
            Get
                Return ResourceManager.GetString("ETS2_AI_Trailers_Paint_Jobs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_AI_Trailers_Paint_Jobs_Defs() As String
            Get
                Return ResourceManager.GetString("ETS2_AI_Trailers_Paint_Jobs_Defs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Base_def_map_data_sii() As String
            Get
                Return ResourceManager.GetString("ETS2_Base_def_map_data_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Base_economy_data_sii() As String
            Get
                Return ResourceManager.GetString("ETS2_Base_economy_data_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Base_economy_data_xp_sii() As String
            Get
                Return ResourceManager.GetString("ETS2_Base_economy_data_xp_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Base_initial_save_normal_game_sii() As String
            Get
                Return ResourceManager.GetString("ETS2_Base_initial_save_normal_game_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Base_ui_adviser_sii() As String
            Get
                Return ResourceManager.GetString("ETS2_Base_ui_adviser_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_AI_Trailers_Def() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_AI_Trailers_Def", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_AI_Trailers_Locations() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_AI_Trailers_Locations", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailer_Def_Paintjob() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailer_Def_Paintjob", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailer_Positions() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailer_Positions", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailers_Def_krone_coolliner() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailers_Def_krone_coolliner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailers_Def_krone_dryliner() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailers_Def_krone_dryliner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailers_Def_krone_profiliner() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailers_Def_krone_profiliner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailers_Def_List() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailers_Def_List", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailers_Def_schwmuller_curtain() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailers_Def_schwmuller_curtain", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailers_Def_schwmuller_reefer() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailers_Def_schwmuller_reefer", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Owned_Trailers_Def_scs_box() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Owned_Trailers_Def_scs_box", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Positions() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Positions", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Truck_Accessories_List() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Truck_Accessories_List", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Truck_Accessories_man_tgx_euro6() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Truck_Accessories_man_tgx_euro6", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Truck_Accessories_renault_t() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Truck_Accessories_renault_t", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Truck_Accessories_scania_r_2016() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Truck_Accessories_scania_r_2016", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Company_Logo_Truck_Accessories_scania_s_2016() As String
            Get
                Return ResourceManager.GetString("ETS2_Company_Logo_Truck_Accessories_scania_s_2016", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Economy_Mod_Keys() As String
            Get
                Return ResourceManager.GetString("ETS2_Economy_Mod_Keys", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ETS2_Truck_Paintjob_Def() As String
            Get
                Return ResourceManager.GetString("ETS2_Truck_Paintjob_Def", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IconDriver() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IconDriver", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Languages() As String
            Get
                Return ResourceManager.GetString("Languages", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property LocaleDriverSii() As String
            Get
                Return ResourceManager.GetString("LocaleDriverSii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property manifest_sii() As String
            Get
                Return ResourceManager.GetString("manifest_sii", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MapEditorHelperIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MapEditorHelperIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MapEditorHelperModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MapEditorHelperModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeClamp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeClamp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeClampToBorder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeClampToBorder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeClampToEdge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeClampToEdge", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeMirror() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeMirror", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeMirrorClamp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeMirrorClamp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeMirrorClampToEdge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeMirrorClampToEdge", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeRepeat() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeRepeat", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MappingTypeTrailerSizeComparison() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MappingTypeTrailerSizeComparison", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MergedModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MergedModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_0_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_0_9", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakedensity_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakedensity_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_0_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_0_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_1_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_1_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_2_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_2_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_3_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_3_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_4_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_4_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakerolloff_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakerolloff_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_10", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_100", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_20", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_30", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_40", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_50() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_50", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_60", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_70() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_70", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_80() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_80", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakescale_90() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakescale_90", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakeshininess_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakeshininess_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakeshininess_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakeshininess_100", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakeshininess_25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakeshininess_25", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakeshininess_50() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakeshininess_50", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflakeshininess_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflakeshininess_75", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__0_25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__0_25", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__0_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__0_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__0_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__0_75", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__1_25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__1_25", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__1_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__1_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__1_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__1_75", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength__2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength__2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_0_25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_0_25", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_0_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_0_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_0_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_0_75", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_1_25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_1_25", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_1_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_1_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_1_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_1_75", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallicflipstrength_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallicflipstrength_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Mod_Version_sii_Keys() As String
            Get
                Return ResourceManager.GetString("Mod_Version_sii_Keys", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ModConflictIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ModConflictIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ModelViewerIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ModelViewerIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MoneyXPIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MoneyXPIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MultiModIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MultiModIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MultiModModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MultiModModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewProfileModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewProfileModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ProfileCopyIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ProfileCopyIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ReleaseInfo() As String
            Get
                Return ResourceManager.GetString("ReleaseInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RGBValueConverterIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RGBValueConverterIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RouteAdvisorBorderLayer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RouteAdvisorBorderLayer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RouteAdvisorLayer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RouteAdvisorLayer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SCSFileManagerToolIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SCSFileManagerToolIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ScsMaterial_mat() As String
            Get
                Return ResourceManager.GetString("ScsMaterial_mat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property SourceFiles() As String
            Get
                Return ResourceManager.GetString("SourceFiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StarBronze() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("StarBronze", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StarGold() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("StarGold", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StarSilver() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("StarSilver", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Supporters() As String
            Get
                Return ResourceManager.GetString("Supporters", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TextureManagerToolIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TextureManagerToolIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property TobjFileTemplate() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TobjFileTemplate", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property TobjHeader_Basic() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TobjHeader_Basic", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property TobjHeader_Flake_Noise() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TobjHeader_Flake_Noise", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property TobjHeader_Truck_Skin() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TobjHeader_Truck_Skin", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property UIIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UIIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property UIModBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UIModBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property UVViewerIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UVViewerIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
