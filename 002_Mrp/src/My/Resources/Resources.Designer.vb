Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  返回此类使用的缓存的 ResourceManager 实例。
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  使用此强类型资源类，为所有资源查找
        '  重写当前线程的 CurrentUICulture 属性。
        '</summary>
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
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property about() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("about", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property BMP() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BMP", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property bmphead() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("bmphead", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property copy() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property cut() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cut", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Delete() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Down() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Down", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Empty() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Empty", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Encode() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Encode", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property FileLink_exe() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("FileLink_exe", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Forder() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Forder", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property gzip_exe() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("gzip_exe", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property image_logo() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("image_logo", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property InOut() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InOut", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property menu_MyEBook() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_MyEBook", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Midi() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Midi", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property MiniHex() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MiniHex", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property MRP() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MRP", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property MrpHead() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MrpHead", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property MyEBook() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MyEBook", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property NewFile() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFile", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Open() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Open", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property paste() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("paste", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property ReadWrite() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReadWrite", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Save() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property SaveAs() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveAs", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property search() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Setting() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Setting", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property SKP() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SKP", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property SkpHead() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SkpHead", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property SKY() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SKY", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property SkyHead() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SkyHead", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Byte[] 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property start() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("start", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Undo() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Undo", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Up() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Up", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend ReadOnly Property Word() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Word", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
