' Radio button for a pathway unit item that holds its UnitItem and UnitItemInstance and colours
' its text by the item's essential, optional or out-of-path indicator, unless a fixed colour is
' set. setColor runs from the constructor, from both colour setters and on every checked change.
' Read-only mode blocks clicks and the CheckedChanged notification.
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway
Namespace ClinicalPathWay
Public Class CPItemRadioButton
    Inherits System.Windows.Forms.RadioButton

    Private _bIsGroupHeader As Boolean = False

    Public Property bIsGroupHeader() As Boolean
        Get
            Return _bIsGroupHeader
        End Get
        Set(ByVal bVal As Boolean)
            _bIsGroupHeader = bVal
        End Set
    End Property

    Private _clsUnitItem As UnitItem
    Public Property clsUnitItem() As UnitItem
        Get
            Return _clsUnitItem
        End Get
        Set(ByVal objVal As UnitItem)
            _clsUnitItem = objVal
        End Set
    End Property

    Private _clsUnitItemIns As UnitItemInstance
    Public Property clsUnitItemIns() As UnitItemInstance
        Get
            Return _clsUnitItemIns
        End Get
        Set(ByVal objVal As UnitItemInstance)
            _clsUnitItemIns = objVal
        End Set
    End Property

    ''' <summary>
    ''' Optional by default, so a new button has blue text.
    ''' </summary>
    Private _eEssential As CPCommonLib.Enum_OptionalIndicator = CPCommonLib.Enum_OptionalIndicator.Optional

    Public Property eEssential() As CPCommonLib.Enum_OptionalIndicator
        Get
            Return _eEssential
        End Get
        Set(ByVal eVal As CPCommonLib.Enum_OptionalIndicator)
            _eEssential = eVal
            setColor()
        End Set
    End Property

    ''' <summary>
    ''' Empty by default; any non-empty colour wins over the indicator colours, and setting it back
    ''' to empty restores them.
    ''' </summary>
    Private _StaticForeColor As New System.Drawing.Color
    Public Property StaticForeColor() As System.Drawing.Color
        Get
            Return _StaticForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _StaticForeColor = value
            setColor()
        End Set
    End Property

    ''' <summary>
    ''' Read-only suppresses both the recolour and the event. Checked itself can still be changed
    ''' from code, or by selecting another auto-check radio button in the same container.
    ''' </summary>
    Protected Overrides Sub OnCheckedChanged(ByVal e As System.EventArgs)
        If Not _bReadOnly Then
            setColor()
            MyBase.OnCheckedChanged(e)
        End If
    End Sub

    ''' <summary>
    ''' setColor runs after InitializeComponent so the default colour is applied to the finished
    ''' control.
    ''' </summary>
    Sub New()
        Call Me.InitializeComponent()
        setColor()
    End Sub
    Private Sub setColor()
        If _StaticForeColor <> New System.Drawing.Color() Then 'when _ForeColor is not invaild value
            Me.ForeColor = _StaticForeColor
        Else
            ' Essential items are red while unselected and black once selected.
            Select Case _eEssential
                Case CPCommonLib.Enum_OptionalIndicator.Essential
                    If Me.Checked Then
                        Me.ForeColor = Color.Black
                    Else
                        Me.ForeColor = Color.Red
                    End If
                Case CPCommonLib.Enum_OptionalIndicator.Optional
                    Me.ForeColor = Color.Blue
                Case CPCommonLib.Enum_OptionalIndicator.OutOfPath
                    Me.ForeColor = Color.DarkOrange
            End Select
        End If
    End Sub

    Private _bReadOnly As Boolean = False
    Public Property bReadOnly() As Boolean
        Get
            Return _bReadOnly
        End Get
        Set(ByVal value As Boolean)
            _bReadOnly = value
        End Set
    End Property
    ''' <summary>
    ''' With AutoCheck on, the base OnClick is what selects the button, so skipping it stops a
    ''' read-only button from being chosen by a click.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        If Not _bReadOnly Then
            MyBase.OnClick(e)
        End If
    End Sub

End Class
End Namespace
