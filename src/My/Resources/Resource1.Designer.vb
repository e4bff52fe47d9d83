Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Resource1
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BBSAK.Resource1", GetType(Resource1).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _8200() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_8200", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _8300() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_8300", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _8350() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_8350", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _8520() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_8520", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _8830() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_8830", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _8900() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_8900", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9100() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9100", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9300() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9300", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9350() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9350", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9550() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9550", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9650() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9650", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9700() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9700", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9800() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9800", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9850() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9850", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _9930() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("_9930", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property bold() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("bold", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Pearl() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("Pearl", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property storm() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("storm", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property tour() As System.Drawing.Bitmap
            Get
                Dim obj As System.Drawing.Bitmap = CType(ResourceManager.GetObject("tour", resourceCulture),System.Drawing.Bitmap)
                Return obj
            End Get
        End Property
    End Class
End Namespace
