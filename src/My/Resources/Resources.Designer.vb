Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("GalmeVel.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pcd2_icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pcd2_icon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pcdiconpurp2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pcdiconpurp2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pcdiconwhite() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pcdiconwhite", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_d() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_d", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_d2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_d2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_smallp() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_smallp", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_smallp2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_smallp2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_smallw() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_smallw", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_smallw2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_smallw2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_u() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_u", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_u2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_u2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_w() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_w", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pdc_w2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pdc_w2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_based() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_based", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_batteryd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_batteryd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_biosd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_biosd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache5d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache5d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache6d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache6d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache7d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache7d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cache8d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cache8d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cd1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cd1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cd2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cd2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cd3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cd3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_cpud() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_cpud", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma5d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma5d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma6d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma6d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma7d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma7d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_dma8d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_dma8d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ethernet1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ethernet1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ethernet2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ethernet2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ethernet3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ethernet3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ethernetd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ethernetd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_fand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_fand", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_fan2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_fan2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_fan3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_fan3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_firewrire1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_firewrire1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_firewrire2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_firewrire2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_firewrire3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_firewrire3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_firewrire4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_firewrire4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_hd1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_hd1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_hd2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_hd2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_hd3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_hd3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_heatpiped() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_heatpiped", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ide1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ide1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ide2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ide2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ide3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ide3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ird() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ird", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_key2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_key2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_keyd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_keyd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_mbd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_mbd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_memory1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_memory1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_memory2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_memory2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_memory3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_memory3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_memory4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_memory4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_mon1b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_mon1b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ms2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ms2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_msd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_msd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_parallel1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_parallel1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_parallel2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_parallel2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_parallel3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_parallel3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_parallel4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_parallel4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_pci1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_pci1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_pci2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_pci2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_pci3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_pci3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_pci4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_pci4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_pci5d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_pci5d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_pcmciad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_pcmciad", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_psud() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_psud", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_ref1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_ref1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_serial1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_serial1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_serial2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_serial2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_serial3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_serial3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_serial4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_serial4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_soundd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_soundd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_temperature1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_temperature1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_temperature2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_temperature2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_temperature3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_temperature3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb1b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb1b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb5d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb5d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb6d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb6d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb7d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb7d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_usb8d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_usb8d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_videod() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_videod", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp1d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp1d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp2d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp2d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp4d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp4d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp5d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp5d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp6d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp6d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp7d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp7d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_voltp8d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_voltp8d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_wind() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_wind", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scr_2_wirelessd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scr_2_wirelessd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
