' Holds the settings for one wizard step as plain read/write properties with no logic of their
' own: a title, an apply-sheet flag and its title, a list of item groups and a list of their
' instances, a previous-enable flag, and two untyped object slots. Each setter stores the given
' value unchanged, with no validation and no change notification. Fields start as empty strings,
' False, or new list instances. Only the two Object properties start as Nothing.
Namespace ClinicalPathWay
    Public Class WizardElement
        ''' <summary>
        ''' Initialized to String.Empty, so strTitle is not Nothing unless a caller assigns Nothing.
        ''' </summary>
        Private _strTitle As String = String.Empty
        Public Property strTitle() As String
            Get
                Return _strTitle
            End Get
            Set(ByVal value As String)
                _strTitle = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to False, so a new element reports the apply sheet as not shown until the flag
        ''' is set.
        ''' </summary>
        Private _bShowApplySheet As Boolean = False
        Public Property bShowApplySheet() As Boolean
            Get
                Return _bShowApplySheet
            End Get
            Set(ByVal value As Boolean)
                _bShowApplySheet = value
            End Set
        End Property

        Private _strApplySheetTitle As String = String.Empty
        Public Property strApplySheetTitle() As String
            Get
                Return _strApplySheetTitle
            End Get
            Set(ByVal value As String)
                _strApplySheetTitle = value
            End Set
        End Property

        ''' <summary>
        ''' Starts as a new list rather than Nothing, so reading clsApplySheetList on a fresh
        ''' element needs no null check. The setter still accepts Nothing and replaces the held
        ''' list.
        ''' </summary>
        Private _clsApplySheetList As New IHDWSAccess.IHDExtended.UnitItemGroupList
        Public Property clsApplySheetList() As IHDWSAccess.IHDExtended.UnitItemGroupList
            Get
                Return _clsApplySheetList
            End Get
            Set(ByVal value As IHDWSAccess.IHDExtended.UnitItemGroupList)
                _clsApplySheetList = value
            End Set
        End Property

        ''' <summary>
        ''' Like clsApplySheetList, this list is created up front, and any value a caller assigns,
        ''' including Nothing, replaces it.
        ''' </summary>
        Private _clsApplySheetInsList As New IHDWSAccess.IHDExtended.UnitItemGroupInstanceList
        Public Property clsApplySheetInsList() As IHDWSAccess.IHDExtended.UnitItemGroupInstanceList
            Get
                Return _clsApplySheetInsList
            End Get
            Set(ByVal value As IHDWSAccess.IHDExtended.UnitItemGroupInstanceList)
                _clsApplySheetInsList = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to False until a caller turns the flag on.
        ''' </summary>
        Private _bPreviousEnable As Boolean = False
        Public Property bPreviousEnable() As Boolean
            Get
                Return _bPreviousEnable
            End Get
            Set(ByVal value As Boolean)
                _bPreviousEnable = value
            End Set
        End Property

        '各button赋值的变量
        Private _objMain As Object
        ''' <summary>
        ''' Has no initializer, so objMain is Nothing until assigned, and readers must cast it to
        ''' whatever type was stored.
        ''' </summary>
        Public Property objMain() As Object
            Get
                Return _objMain
            End Get
            Set(ByVal value As Object)
                _objMain = value
            End Set
        End Property

        '各button赋值的变量
        Private _objTag As Object
        Public Property objTag() As Object
            Get
                Return _objTag
            End Get
            Set(ByVal value As Object)
                _objTag = value
            End Set
        End Property

    End Class
End Namespace
