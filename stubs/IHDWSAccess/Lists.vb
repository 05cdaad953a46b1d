' Stand-in for the list types of the clinical pathway web service (IHDWSAccess), which cannot be had.
Imports System.Collections.Generic
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace IHDWSAccess.IHDExtended

    Public Class PathwayList
        Inherits List(Of Pathway)
    End Class

    Public Class PathwayInstanceList
        Inherits List(Of PathwayInstance)
    End Class

    Public Class PhaseList
        Inherits List(Of Phase)
    End Class

    Public Class QuestionList
        Inherits List(Of Question)
    End Class

    Public Class UnitItemList
        Inherits List(Of UnitItem)
    End Class

    Public Class UnitItemInstanceList
        Inherits List(Of UnitItemInstance)
    End Class

    Public Class UnitItemGroupList
        Inherits List(Of UnitItemGroup)
    End Class

    Public Class UnitItemGroupInstanceList
        Inherits List(Of UnitItemGroupInstance)
    End Class

    Public Class AttrItemList
        Inherits List(Of AttrItem)
    End Class

    Public Class CommonReasonList
        Inherits List(Of CommonReason)
    End Class

    Public Class EvaluationItemList
        Inherits List(Of EvaluationItem)
    End Class

    Public Class EvaluationResultList
        Inherits List(Of EvaluationResult)
    End Class

End Namespace
