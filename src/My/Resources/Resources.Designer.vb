Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  強型別的資源類別，用於查詢當地語系化的字串等等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  傳回這個類別使用的快取的 ResourceManager 執行個體。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TalveBex.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  覆寫目前執行緒的 CurrentUICulture 屬性，對象是所有
        '''  使用這個強型別資源類別的資源查閱。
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
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ACCESS_LIMIT_MINI_OFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ACCESS_LIMIT_MINI_OFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ACCESS_LIMIT_MINI_ON() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ACCESS_LIMIT_MINI_ON", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ACCESS_LIMIT_OFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ACCESS_LIMIT_OFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ACCESS_LIMIT_ON() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ACCESS_LIMIT_ON", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ACTION_AUTO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ACTION_AUTO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ACTION_MAIL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ACTION_MAIL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ACTION_MESSAGE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ACTION_MESSAGE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property AVAILABLE_IMPOSSIBLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AVAILABLE_IMPOSSIBLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property AVAILABLE_POSSIBLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AVAILABLE_POSSIBLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property AVAILABLE_UNKNOWN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AVAILABLE_UNKNOWN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property INTERVAL_DULL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("INTERVAL_DULL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property INTERVAL_DULLEST() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("INTERVAL_DULLEST", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property INTERVAL_FAST() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("INTERVAL_FAST", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property INTERVAL_LOW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("INTERVAL_LOW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property INTERVAL_MIDDLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("INTERVAL_MIDDLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property INTERVAL_RAPID() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("INTERVAL_RAPID", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Path_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Path_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Path_Enable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Path_Enable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property RightClick_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RightClick_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property RightClick_On() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RightClick_On", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property STATUS_CHECKING() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STATUS_CHECKING", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property STATUS_COMPLETE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STATUS_COMPLETE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property STATUS_FAULT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STATUS_FAULT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property STATUS_HALT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STATUS_HALT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property STATUS_TOUR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STATUS_TOUR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property TASK_DISABLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TASK_DISABLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢 類型 的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property TASK_ENABLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TASK_ENABLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
