Namespace ClinicalPathWay
''' <summary>
''' Shared status enums, text constants and a two-way lookup between order category codes and their
''' Chinese names.
''' </summary>
Public Class CPCommonLib

    ''' <summary>
    '''     临床路径状态
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_CPStatus

        '完成
        Finished = 2
        '退出
        [Exit] = 3
        '未入径
        NotBind = 4
        '入径中
        Progressing = 5
        '其他
        Other = -1

    End Enum


    ''' <summary>
    '''     临床路径阶段   ---病程表的levelName
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_CPPhaseStatus

        ''' <summary>
        ''' The numeric values are the stored levels, so renumbering changes the meaning of existing
        ''' data.
        ''' </summary>
        Unexecuted = 0 '未执行
        Executed = 1 '执行
        Terminated = 2 '停止 

    End Enum

    ''' <summary>
    '''     路径窗体的类型
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_CPFormType

        CPManager = 0 '医生站形式 cpmanager
        CPAdmin = 1 '管理站形式 cpAdmin

    End Enum

    ''' <summary>
    '''     临床路径的阶序号
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CONST_STRING_FIRSTPHASE As String = "1"

    ''' <summary>
    '''     临床路径的替代关系 - 替代
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CONST_STRING_ALTERNATIVE As String = "#ALTERNATIVE#"

    ''' <summary>
    '''     操作型：未执行
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CONST_STRING_REASON_UNEXECUTEORDER As String = "未执行"

    ''' <summary>
    '''     操作型：新增
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CONST_STRING_REASON_NEWORDER As String = "新增"

    ''' <summary>
    '''     获取类型名称
    ''' </summary>
    ''' <param name="strTypeCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetCPTypeName(ByVal strTypeCode) As String
        GetCPTypeName = String.Empty

        ' The parameter is untyped, so a code that is not one of the listed letters, including
        ' Nothing, falls to Case Else. The String.Empty default is therefore never returned.
        Select Case strTypeCode
            Case "A" '药疗
                GetCPTypeName = "药疗"
            Case "C" '检验
                GetCPTypeName = "检验"
            Case "D" '检查
                GetCPTypeName = "检查"
            Case "E" '处置
                GetCPTypeName = "处置"
            Case "F" '手术
                GetCPTypeName = "手术"
            Case "G" '麻醉
                GetCPTypeName = "麻醉"
            Case "H" '护理
                GetCPTypeName = "护理"
            Case "I" '膳食
                GetCPTypeName = "膳食"
            ' "Z" and any unlisted code give the same name. For example, "B" yields "其他", and
            ' mapping that name back gives "Z", not "B".
            Case "Z" '其他
                GetCPTypeName = "其他"
            Case Else
                GetCPTypeName = "其他"
        End Select
    End Function

    ''' <summary>
    '''     获取类型代码
    ''' </summary>
    ''' <param name="strTypeName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetCPTypeCode(ByVal strTypeName) As String
        GetCPTypeCode = String.Empty

        ' Any name that is not listed, including Nothing, maps to "Z", so callers always get a
        ' code back.
        Select Case strTypeName
            Case "药疗" '药疗
                GetCPTypeCode = "A"
            Case "检验" '检验
                GetCPTypeCode = "C"
            Case "检查" '检查
                GetCPTypeCode = "D"
            Case "处置" '处置
                GetCPTypeCode = "E"
            Case "手术" '手术
                GetCPTypeCode = "F"
            Case "麻醉" '麻醉
                GetCPTypeCode = "G"
            Case "护理" '护理
                GetCPTypeCode = "H"
            Case "膳食" '膳食
                GetCPTypeCode = "I"
            Case "其他" '其他
                GetCPTypeCode = "Z"
            Case Else
                GetCPTypeCode = "Z"
        End Select

    End Function

    ''' <summary>
    '''     医嘱执行状态
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_OrderStatus
        '在执行
        Executing = 2
    End Enum

    ''' <summary>
    '''     医嘱频次属性
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_OrderRepeatIndicator
        '长期
        REPEAT = 1
        '临时
        TEMP = 0
    End Enum

    ''' <summary>
    '''     性别
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_Sex
        '男
        Male = 1
        '女
        Female = 2
        '未知
        Unknown = 3

    End Enum

    ''' <summary>
    '''     是否编码医嘱
    ''' </summary>
    ''' <remarks></remarks>
    Enum Enum_IsTextOrder

        NotText = 0 '编码
        IsText = 1 '未编码

    End Enum

    ''' <summary>
    '''     是否必选
    ''' </summary>
    ''' <remarks></remarks>
    Enum Enum_OptionalIndicator

        '必选
        Essential = 0
        '可选
        [Optional] = 1
        '路径外
        OutOfPath = 3
    End Enum

    ''' <summary>
    '''     原因
    ''' </summary>
    ''' <remarks></remarks>
    Enum Enum_ReasonType
        '新增医嘱
        NewOrder = 1
        '未执行医嘱
        UnexecuteOrder = 2
        TimeOut = 3
    End Enum

End Class
End Namespace
