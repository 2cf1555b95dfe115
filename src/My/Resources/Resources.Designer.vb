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
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Satorb2012.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bmpANT_DIPOLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpANT_DIPOLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bmpANT_HELIX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpANT_HELIX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bmpANT_HORN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpANT_HORN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bmpANT_PARABOLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpANT_PARABOLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bmpANT_PATCH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpANT_PATCH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bmpANT_WHIP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpANT_WHIP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bmpANT_YAGI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpANT_YAGI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Icon.
        '</summary>
        Friend ReadOnly Property cur101() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("cur101", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Icon.
        '</summary>
        Friend ReadOnly Property curH_MOVE() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("curH_MOVE", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Icon.
        '</summary>
        Friend ReadOnly Property curMAGNIFY() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("curMAGNIFY", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_HALO() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_HALO", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_LUNE() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_LUNE", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_MANOEUVRE() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_MANOEUVRE", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_MOON() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_MOON", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_NIGHT() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_NIGHT", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_RF() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_RF", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_SAT_JOUR() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_SAT_JOUR", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_SAT_NUIT() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_SAT_NUIT", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_SKY() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_SKY", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_SOLEIL() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_SOLEIL", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_STA_BLUE() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_STA_BLUE", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_STA_GREEN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_STA_GREEN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_STA_RED() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_STA_RED", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_STA_YELLOW() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_STA_YELLOW", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Byte[].
        '</summary>
        Friend ReadOnly Property CUSTOM_TEXT_SUN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CUSTOM_TEXT_SUN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
    End Module
End Namespace
