Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  用於查詢當地語系化字串等的強型別資源類別
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ClinicalPathWay.Resources", GetType(Resources).Assembly)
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
        '''  查詢類似 _exit 的資源。
        '''</summary>
        Friend ReadOnly Property _exit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_exit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 add 的資源。
        '''</summary>
        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 blue_background 的資源。
        '''</summary>
        Friend ReadOnly Property blue_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 clinicalPathwayLogo 的資源。
        '''</summary>
        Friend ReadOnly Property clinicalPathwayLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clinicalPathwayLogo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 closeButtonOver 的資源。
        '''</summary>
        Friend ReadOnly Property closeButtonOver() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("closeButtonOver", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 closeButtonUp 的資源。
        '''</summary>
        Friend ReadOnly Property closeButtonUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("closeButtonUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 collapse 的資源。
        '''</summary>
        Friend ReadOnly Property collapse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collapse", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 delete 的資源。
        '''</summary>
        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 dropdownArrow 的資源。
        '''</summary>
        Friend ReadOnly Property dropdownArrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dropdownArrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 dropupArrow 的資源。
        '''</summary>
        Friend ReadOnly Property dropupArrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dropupArrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 ExamApply_Remind 的資源。
        '''</summary>
        Friend ReadOnly Property ExamApply_Remind() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ExamApply_Remind", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 exitBtnIcon 的資源。
        '''</summary>
        Friend ReadOnly Property exitBtnIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("exitBtnIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 expand 的資源。
        '''</summary>
        Friend ReadOnly Property expand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("expand", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 finishedIcon 的資源。
        '''</summary>
        Friend ReadOnly Property finishedIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("finishedIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 go_back 的資源。
        '''</summary>
        Friend ReadOnly Property go_back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("go_back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 go_down 的資源。
        '''</summary>
        Friend ReadOnly Property go_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("go_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 go_up 的資源。
        '''</summary>
        Friend ReadOnly Property go_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("go_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 INPOrder_e_13 的資源。
        '''</summary>
        Friend ReadOnly Property INPOrder_e_13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("INPOrder_e_13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 IV_RECORD 的資源。
        '''</summary>
        Friend ReadOnly Property IV_RECORD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IV_RECORD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 left 的資源。
        '''</summary>
        Friend ReadOnly Property left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 maxWindow 的資源。
        '''</summary>
        Friend ReadOnly Property maxWindow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("maxWindow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 mergedPathNode 的資源。
        '''</summary>
        Friend ReadOnly Property mergedPathNode() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mergedPathNode", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 mergedPathNode_activated 的資源。
        '''</summary>
        Friend ReadOnly Property mergedPathNode_activated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mergedPathNode_activated", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 mergedPathNode_start 的資源。
        '''</summary>
        Friend ReadOnly Property mergedPathNode_start() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mergedPathNode_start", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 mergedPathNode_start_activated 的資源。
        '''</summary>
        Friend ReadOnly Property mergedPathNode_start_activated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mergedPathNode_start_activated", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 normalPathNode 的資源。
        '''</summary>
        Friend ReadOnly Property normalPathNode() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("normalPathNode", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 normalPathNode_activated 的資源。
        '''</summary>
        Friend ReadOnly Property normalPathNode_activated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("normalPathNode_activated", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 normalPathNode_start 的資源。
        '''</summary>
        Friend ReadOnly Property normalPathNode_start() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("normalPathNode_start", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 normalPathNode_start_activated 的資源。
        '''</summary>
        Friend ReadOnly Property normalPathNode_start_activated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("normalPathNode_start_activated", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 O_refreshIcon 的資源。
        '''</summary>
        Friend ReadOnly Property O_refreshIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("O_refreshIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 orderListIcon 的資源。
        '''</summary>
        Friend ReadOnly Property orderListIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("orderListIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 patientInfo 的資源。
        '''</summary>
        Friend ReadOnly Property patientInfo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("patientInfo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 PatientInfo_Tab_1 的資源。
        '''</summary>
        Friend ReadOnly Property PatientInfo_Tab_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PatientInfo_Tab_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 PatientInfo_Tab_2 的資源。
        '''</summary>
        Friend ReadOnly Property PatientInfo_Tab_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PatientInfo_Tab_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 repeatablePathNode 的資源。
        '''</summary>
        Friend ReadOnly Property repeatablePathNode() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("repeatablePathNode", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 repeatablePathNode_activated 的資源。
        '''</summary>
        Friend ReadOnly Property repeatablePathNode_activated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("repeatablePathNode_activated", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 repeatablePathNode_start 的資源。
        '''</summary>
        Friend ReadOnly Property repeatablePathNode_start() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("repeatablePathNode_start", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 repeatablePathNode_start_activated 的資源。
        '''</summary>
        Friend ReadOnly Property repeatablePathNode_start_activated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("repeatablePathNode_start_activated", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 restoreWindow 的資源。
        '''</summary>
        Friend ReadOnly Property restoreWindow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("restoreWindow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 right 的資源。
        '''</summary>
        Friend ReadOnly Property right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 TimeLineBackImg 的資源。
        '''</summary>
        Friend ReadOnly Property TimeLineBackImg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TimeLineBackImg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 VitalSignForm_e_06 的資源。
        '''</summary>
        Friend ReadOnly Property VitalSignForm_e_06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VitalSignForm_e_06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 vitalSignMonitor 的資源。
        '''</summary>
        Friend ReadOnly Property vitalSignMonitor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vitalSignMonitor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 warningFilled 的資源。
        '''</summary>
        Friend ReadOnly Property warningFilled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("warningFilled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
