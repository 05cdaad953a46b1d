' Stand-in for the data types of the clinical pathway web service (IHDWSAccess), which cannot be had.
' Only the members the program's files and the stand-in service use.
Namespace IHDWSAccess.IHDExtended.IHDClinicalPathway

    Public Class Pathway
        Public Property id As String
        Public Property name As String
        Public Property preferred As Boolean
        Public Property phases As Phase()
        Public Property evaluationItems As EvaluationItem()
    End Class

    Public Class PathwayInstance
        Public Property id As String
        Public Property status As Integer
        Public Property pathway As Pathway
        Public Property phaseInstances As PhaseInstance()
        Public Property currentPhaseInstance As PhaseInstance
    End Class

    Public Class Phase
        Public Property id As String
        Public Property name As String
        Public Property lastingTime As String
        Public Property toPhases As Phase()
        Public Property unitItemGroups As UnitItemGroup()
        Public Property questions As Question()
    End Class

    Public Class PhaseInstance
        Public Property id As String
        Public Property name As String
        Public Property status As Integer
        Public Property startTime As String
        Public Property phase As Phase
        Public Property unitItemGroupIns As UnitItemGroupInstance()
    End Class

    Public Class UnitItemGroup
        Public Property id As String
        Public Property name As String
        Public Property type As String
        Public Property unitItems As UnitItem()
    End Class

    Public Class UnitItemGroupInstance
        Public Property id As String
        Public Property name As String
        Public Property type As String
        Public Property unitItemIns As UnitItemInstance()
        Public Property defaultReasons As CommonReason()
    End Class

    Public Class UnitItem
        Public Property id As String
        Public Property content As String
        Public Property isOptional As String
        Public Property alternativeID As String
        Public Property sortNum As String
    End Class

    Public Class UnitItemInstance
        Public Property id As String
        Public Property itemType As String
        Public Property contents As String
        Public Property isOptional As String
        Public Property status As String
        Public Property alternativeID As String
        Public Property associationID As String
        Public Property itemCode As String
        Public Property sortNum As String
        Public Property reason As String
        Public Property reasonType As Integer
        Public Property unitItem As UnitItem
        Public Property attrItems As AttrItem()
    End Class

    Public Class AttrItem
        Public Property description As String
    End Class

    Public Class Question
        Public Property id As String
        Public Property contents As String
        Public Property options As [Option]()
        Public Property result As [Option]
    End Class

    Public Class [Option]
        Public Property id As String
        Public Property contents As String
        Public Property value As String
    End Class

    Public Class ExecutionResult
        Public Property value As Boolean
        Public Property comments As String
    End Class

    Public Class CommonReason
        Public Property id As String
        Public Property reasonType As Integer
        Public Property contents As String
    End Class

    Public Class EvaluationItem
        Public Property id As String
        Public Property contents As String
        Public Property sortNum As String
    End Class

    Public Class EvaluationResult
        Public Property evalID As String
        Public Property result As String
        Public Property comments As String
    End Class

End Namespace
