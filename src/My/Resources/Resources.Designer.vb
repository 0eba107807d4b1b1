Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BallShooter.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property bang() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("bang", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Fixbang() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Fixbang", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Fog() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Fog", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property getready() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("getready", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property getready1() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("getready1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to blank.
        '''</summary>
        Friend ReadOnly Property Info() As String
            Get
                Return ResourceManager.GetString("Info", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property levelup() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("levelup", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property move() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("move", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tada() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("tada", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Trumpet1() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Trumpet1", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
