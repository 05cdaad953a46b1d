' Holds the data for a wizard event as plain read/write properties: object slots for a previous
' and a current form, the current item group and its instance, a cancel flag, and a tag. The class
' does not inherit EventArgs, so it cannot be passed where a standard EventArgs is required.
' bCancel starts as False, and every other property starts as Nothing.
Namespace ClinicalPathWay
    Public Class WizardEventArgs


        ''' <summary>
        ''' Both form slots are typed as Object and start as Nothing, so consumers must null-check
        ''' them and cast them to the stored type.
        ''' </summary>
        Private _objPreFrm As Object
        Public Property objPreFrm() As Object
            Get
                Return _objPreFrm
            End Get
            Set(ByVal value As Object)
                _objPreFrm = value
            End Set
        End Property

        Private _objCurFrm As Object
        Public Property objCurFrm() As Object
            Get
                Return _objCurFrm
            End Get
            Set(ByVal value As Object)
                _objCurFrm = value
            End Set
        End Property

        ''' <summary>
        ''' Has no initializer, so clsCurItemGroup and clsCurItemGroupIns stay Nothing until
        ''' assigned, and readers should check them before use.
        ''' </summary>
        Private _clsCurItemGroup As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup
        Public Property clsCurItemGroup() As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup
            Get
                Return _clsCurItemGroup
            End Get
            Set(ByVal value As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup)
                _clsCurItemGroup = value
            End Set
        End Property

        Private _clsCurItemGroupIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance
        Public Property clsCurItemGroupIns() As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance
            Get
                Return _clsCurItemGroupIns
            End Get
            Set(ByVal value As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance)
                _clsCurItemGroupIns = value
            End Set
        End Property

        ''' <summary>
        ''' Starts as False, and the setter keeps whatever a handler assigns. Code that raises the
        ''' event must read bCancel after the handlers return if it is to act on the flag.
        ''' </summary>
        Private _bCancel As Boolean = False
        Public Property bCancel() As Boolean
            Get
                Return _bCancel
            End Get
            Set(ByVal value As Boolean)
                _bCancel = value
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
