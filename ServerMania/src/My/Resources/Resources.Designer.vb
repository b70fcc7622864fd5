Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ServerMania.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''    Overrides the current thread's CurrentUICulture property for all
        '''    resource lookups using this strongly typed resource class.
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
        
        Friend ReadOnly Property back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("back", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property back_united() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("back_united", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property back_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("back_2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ServerMania() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ServerMania", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clear() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property import() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("import", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("view", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property connect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connect", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property modify() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("modify", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property banlist() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("banlist", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ban_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ban_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ban_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ban_remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blacklist() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blacklist", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property black_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("black_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property black_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("black_remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property guestlist() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("guestlist", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property guest_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("guest_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property guest_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("guest_remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ignorelist() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ignorelist", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ignore_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ignore_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ignore_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ignore_remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TM_logo_red() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TM_logo_red", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property ServerList() As Byte()
            Get
                Return CType(ResourceManager.GetObject("ServerList", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property UserSettings() As Byte()
            Get
                Return CType(ResourceManager.GetObject("UserSettings", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property sample() As Byte()
            Get
                Return CType(ResourceManager.GetObject("sample", resourceCulture), Byte())
            End Get
        End Property
    End Module
End Namespace
