Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyreRa.EQuIS.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property AutoUpdate_After_Manual_Update() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_After_Manual_Update", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdate_BrowseFolder_Title() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_BrowseFolder_Title", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdate_Download_Complete() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_Download_Complete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdate_Error() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_Error", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdate_Error_Caption() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_Error_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdate_Files_Could_Not_Update() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_Files_Could_Not_Update", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdate_Files_In_Use_Caption() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_Files_In_Use_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdate_For_Each_File() As String
            Get
                Return ResourceManager.GetString("AutoUpdate_For_Each_File", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Download_Error() As String
            Get
                Return ResourceManager.GetString("Download_Error", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property EQuIS5Icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EQuIS5Icon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Error_Access() As String
            Get
                Return ResourceManager.GetString("Error_Access", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_Accessing_URL() As String
            Get
                Return ResourceManager.GetString("Error_Accessing_URL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_Writing_To() As String
            Get
                Return ResourceManager.GetString("Error_Writing_To", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Problem_Reg_COM_Interop() As String
            Get
                Return ResourceManager.GetString("Problem_Reg_COM_Interop", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
