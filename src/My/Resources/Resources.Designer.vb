Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '	''' Returns the cached ResourceManager instance used by this class.
        '	'''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '	''' Overrides the current thread's CurrentUICulture property for all
        '	''' resource lookups using this strongly typed resource class.
        '	'''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property combo_back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("combo_back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property DownForm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DownForm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of some other kind.
        '	'''</summary>
        Friend ReadOnly Property gauss_draw() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("gauss_draw", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property h_fillelement() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("h_fillelement", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_build() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_build", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_exit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_exit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_help", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_new", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_open", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_saveas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_saveas", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ico_set() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_set", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_btn_ordinary_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_btn_ordinary_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_btn_ordynary_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_btn_ordynary_0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_btn_ordynary_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_btn_ordynary_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_btr_minimize() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_btr_minimize", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_close_w() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_close_w", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_left_form() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_left_form", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_norm_w() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_norm_w", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property img_up_form() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_up_form", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property InfoForm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InfoForm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ksos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ksos", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of some other kind.
        '	'''</summary>
        Friend ReadOnly Property menu() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("menu", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property TextureForm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TextureForm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_brokenline_back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_brokenline_back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_checker_e() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_checker_e", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_checker_h() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_checker_h", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_checker_t() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_checker_t", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_mg_progress_efficiency_empty() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_mg_progress_efficiency_empty", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_mg_progress_efficiency_full() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_mg_progress_efficiency_full", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_radio_e() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_radio_e", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_radio_h() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_radio_h", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_radio_t() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_radio_t", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_sega_healph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_sega_healph", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_sega_healph_progress() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_sega_healph_progress", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property ui_tablist_textbox_back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ui_tablist_textbox_back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property UpTextureForm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UpTextureForm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property WndFind() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WndFind", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '	''' Looks up a localized resource of type System.Drawing.Bitmap.
        '	'''</summary>
        Friend ReadOnly Property WndFormStart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WndFormStart", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
