Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SQLTools.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property ErrDragDropError() As String
            Get
                Return ResourceManager.GetString("ErrDragDropError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrFileNotFound() As String
            Get
                Return ResourceManager.GetString("ErrFileNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSignUpNotFound() As String
            Get
                Return ResourceManager.GetString("ErrSignUpNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfEmail() As String
            Get
                Return ResourceManager.GetString("InfEmail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfErrorDetected() As String
            Get
                Return ResourceManager.GetString("InfErrorDetected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfFileCopied() As String
            Get
                Return ResourceManager.GetString("InfFileCopied", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfFullVersionActivated() As String
            Get
                Return ResourceManager.GetString("InfFullVersionActivated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfInstructions() As String
            Get
                Return ResourceManager.GetString("InfInstructions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfMailTo() As String
            Get
                Return ResourceManager.GetString("InfMailTo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfName() As String
            Get
                Return ResourceManager.GetString("InfName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfPleaseRestart() As String
            Get
                Return ResourceManager.GetString("InfPleaseRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfProdName() As String
            Get
                Return ResourceManager.GetString("InfProdName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfProductID() As String
            Get
                Return ResourceManager.GetString("InfProductID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfRegisteredTo() As String
            Get
                Return ResourceManager.GetString("InfRegisteredTo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfSorryRegInfoNotValid() As String
            Get
                Return ResourceManager.GetString("InfSorryRegInfoNotValid", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
