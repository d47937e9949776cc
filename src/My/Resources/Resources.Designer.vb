Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Aqua_Control_2008.Resources", GetType(Resources).Assembly)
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
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property _class() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("class", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Calculator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Calculator", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Clock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Clock", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Dial() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dial", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Dial2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dial2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property DoryHaha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DoryHaha", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property FillDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FillDown", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property gear_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gear_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Help2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property lamp_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lamp_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property lamp_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lamp_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property OK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property OpenFolder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OpenFolder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Phone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Phone", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Picture() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Picture", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Setup1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Setup1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Warning", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
