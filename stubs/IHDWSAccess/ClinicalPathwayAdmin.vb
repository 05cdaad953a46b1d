' Stand-in for the clinical pathway web service (IHDWSAccess), which cannot be had: the calls the program
' makes, done for real on ClinicalPathwayData.xml beside the program, which keeps every change.
Imports System.IO
Imports System.Linq
Imports System.Xml.Linq
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace IHDWSAccess

    Public Class CIHDWSException
        Inherits Exception

        Public Sub New(ByVal strMessage As String)
            MyBase.New(strMessage)
        End Sub
    End Class

End Namespace

Namespace IHDWSAccess.IHDExtended

    Public Class ClinicalPathwayAdmin

        Private ReadOnly m_strDataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClinicalPathwayData.xml")

        ''' <summary>
        ''' The pathways of a department, and of a diagnosis when one is given. Brief pathways carry no
        ''' phases and no evaluation items.
        ''' </summary>
        Public Sub QueryPathway(ByVal strPathwayID As String, ByVal strDeptID As String, ByVal strDiagCode As String, ByVal strDiagCodeType As String, ByVal strKeyword As String, ByVal bOnlyBrief As Boolean, ByVal clsPathwayList As PathwayList)
            For Each xPathway As XElement In Load().Root.Elements("pathway")
                If xPathway.@dept <> strDeptID Then Continue For
                If Not String.IsNullOrEmpty(strDiagCode) AndAlso xPathway.@diag <> strDiagCode Then Continue For
                clsPathwayList.Add(ReadPathway(xPathway, bOnlyBrief))
            Next
        End Sub

        ''' <summary>
        ''' 5 while a pathway is in progress, else the status of the last one, or 4 with none.
        ''' </summary>
        Public Sub QueryPatientPathwayStatus(ByVal strPatientID As String, ByVal strVisitID As String, ByRef strStatus As String)
            Dim xInstances As List(Of XElement) = PatientInstances(Load(), strPatientID, strVisitID)
            If xInstances.Any(Function(x) x.@status = "5") Then
                strStatus = "5"
            ElseIf xInstances.Count > 0 Then
                strStatus = xInstances.Last().@status
            Else
                strStatus = "4"
            End If
        End Sub

        Public Sub QueryPathwayInstance(ByVal strPatientID As String, ByVal strVisitID As String, ByVal bOnlyRunning As Boolean, ByVal clsPathwayInstanceList As PathwayInstanceList)
            Dim xDoc As XDocument = Load()
            For Each xInstance As XElement In PatientInstances(xDoc, strPatientID, strVisitID)
                If bOnlyRunning AndAlso xInstance.@status <> "5" Then Continue For
                clsPathwayInstanceList.Add(ReadInstance(xDoc, xInstance))
            Next
        End Sub

        ''' <summary>
        ''' Closes the current phase instance and opens one for the given phase, which must follow it.
        ''' Without a phase, the last phase finishes the pathway.
        ''' </summary>
        Public Sub ExecuteToNextPhase(ByVal strPatientID As String, ByVal clsCurPhaseIns As PhaseInstance, ByVal strPhaseID As String, ByVal clsResult As ExecutionResult)
            Dim xDoc As XDocument = Load()
            Dim xInstance As XElement = RunningInstance(xDoc, strPatientID, clsCurPhaseIns)
            Dim xCurPhaseIns As XElement = xInstance.Elements("phaseInstance").FirstOrDefault(Function(x) x.@id = clsCurPhaseIns.id AndAlso x.@status = "0")
            If xCurPhaseIns Is Nothing Then Throw New CIHDWSException("当前步骤已执行或不存在！")
            Dim xPathway As XElement = PathwayElement(xDoc, xInstance.@pathway)
            Dim strToPhases As String() = ToPhaseIDs(xPathway.Elements("phase").First(Function(x) x.@id = xCurPhaseIns.@phase))

            If String.IsNullOrEmpty(strPhaseID) Then
                If strToPhases.Length > 0 Then
                    clsResult.value = False
                    clsResult.comments = "请选择下一步骤！"
                    Return
                End If
                xCurPhaseIns.@status = "1"
                xInstance.@status = "2"
                Save(xDoc)
                clsResult.value = True
                clsResult.comments = "临床路径已完成。"
                Return
            End If

            Dim xPhase As XElement = xPathway.Elements("phase").FirstOrDefault(Function(x) x.@id = strPhaseID)
            If xPhase Is Nothing Then Throw New CIHDWSException("步骤不存在：" & strPhaseID)
            If Not strToPhases.Contains(strPhaseID) Then
                clsResult.value = False
                clsResult.comments = String.Format("{0}不能接在{1}之后。", xPhase.@name, xCurPhaseIns.@name)
                Return
            End If

            xCurPhaseIns.@status = "1"
            Dim strPhaseInsID As String = NewID()
            xInstance.Add(<phaseInstance id=<%= strPhaseInsID %> phase=<%= xPhase.@id %> name=<%= xPhase.@name %> status="0" startTime=<%= Date.Today.ToString("yyyy-MM-dd") %>>
                              <%= From xGroup In xPhase.Elements("group") Select
                                  <groupIns id=<%= NewID() %> type=<%= xGroup.@type %> name=<%= xGroup.@name %>>
                                      <%= From xItem In xGroup.Elements("item") Select
                                          <itemIns id=<%= strPhaseInsID & "." & xItem.@id %> item=<%= xItem.@id %> itemType=<%= xGroup.@type %> contents=<%= xItem.@content %>
                                              isOptional=<%= xItem.@isOptional %> status="0" alternativeID=<%= xItem.@alternativeID %>
                                              associationID=<%= If(xItem.@associationID Is Nothing, Nothing, strPhaseInsID & "." & xItem.@associationID) %> sortNum=<%= xItem.@sortNum %>/> %>
                                  </groupIns> %>
                          </phaseInstance>)
            Save(xDoc)
            clsResult.value = True
            clsResult.comments = "已进入" & xPhase.@name
        End Sub

        ''' <summary>
        ''' The phases that the answers' option values name.
        ''' </summary>
        Public Sub GetOptionalPhases(ByVal strPatientID As String, ByVal clsCurPhaseIns As PhaseInstance, ByVal clsQuestions As QuestionList, ByVal clsPhaseList As PhaseList)
            Dim xDoc As XDocument = Load()
            Dim clsPathway As Pathway = ReadInstance(xDoc, RunningInstance(xDoc, strPatientID, clsCurPhaseIns)).pathway
            For Each clsQuestion As Question In clsQuestions
                If clsQuestion Is Nothing OrElse clsQuestion.result Is Nothing Then Continue For
                Dim clsPhase As Phase = clsPathway.phases.FirstOrDefault(Function(x) x.id = clsQuestion.result.value)
                If clsPhase IsNot Nothing AndAlso Not clsPhaseList.Contains(clsPhase) Then clsPhaseList.Add(clsPhase)
            Next
        End Sub

        ''' <summary>
        ''' Stores reason and reasonType on the item instances of the same id and itemType among the patient's
        ''' pathways in progress.
        ''' </summary>
        Public Sub SaveOrUpdateItems(ByVal strPatientID As String, ByVal clsItemInsList As UnitItemInstanceList, ByVal clsUpdatedList As UnitItemInstanceList)
            Dim xDoc As XDocument = Load()
            Dim xItems As List(Of XElement) = RunningInstances(xDoc, strPatientID).SelectMany(Function(x) x.Descendants("itemIns")).ToList()
            For Each clsItemIns As UnitItemInstance In clsItemInsList
                Dim xItemIns As XElement = xItems.FirstOrDefault(Function(x) x.@id = clsItemIns.id AndAlso x.@itemType = clsItemIns.itemType)
                If xItemIns Is Nothing Then Throw New CIHDWSException("项目不存在：" & clsItemIns.contents)
                xItemIns.@reason = clsItemIns.reason
                xItemIns.@reasonType = clsItemIns.reasonType.ToString()
                clsUpdatedList.Add(clsItemIns)
            Next
            Save(xDoc)
        End Sub

        ''' <summary>
        ''' The call names only the patient: it ends every pathway in progress of the patient, so the one
        ''' on screen is always among them. Without one, it reports no success.
        ''' </summary>
        Public Sub ExitPathway(ByVal strPatientID As String, ByRef bSuccess As Boolean)
            Dim xDoc As XDocument = Load()
            Dim xInstances As List(Of XElement) = InstancesInProgress(xDoc, strPatientID)
            For Each xInstance As XElement In xInstances
                xInstance.@status = "3"
                For Each xPhaseIns As XElement In xInstance.Elements("phaseInstance").Where(Function(x) x.@status = "0")
                    xPhaseIns.@status = "2"
                Next
            Next
            Save(xDoc)
            bSuccess = xInstances.Count > 0
        End Sub

        Public Sub QueryCommonReasons(ByVal clsReasonList As CommonReasonList)
            clsReasonList.AddRange(Load().Root.Elements("reason").Select(Function(x) Fill(Of CommonReason)(x)))
        End Sub

#Region "Data file"

        Private Function Load() As XDocument
            Return XDocument.Load(m_strDataFile)
        End Function

        Private Sub Save(ByVal xDoc As XDocument)
            xDoc.Save(m_strDataFile)
        End Sub

        Private Shared Function NewID() As String
            Return Guid.NewGuid().ToString("N")
        End Function

        Private Shared Function PatientInstances(ByVal xDoc As XDocument, ByVal strPatientID As String, ByVal strVisitID As String) As List(Of XElement)
            If Not xDoc.Root.Elements("patient").Any(Function(x) x.@id = strPatientID AndAlso x.@visitID = strVisitID) Then
                Throw New CIHDWSException(String.Format("病人{0}第{1}次住院不存在！", strPatientID, strVisitID))
            End If
            Return xDoc.Root.Elements("instance").Where(Function(x) x.@patientID = strPatientID AndAlso x.@visitID = strVisitID).ToList()
        End Function

        Private Shared Function InstancesInProgress(ByVal xDoc As XDocument, ByVal strPatientID As String) As List(Of XElement)
            Return xDoc.Root.Elements("instance").Where(Function(x) x.@patientID = strPatientID AndAlso x.@status = "5").ToList()
        End Function

        Private Shared Function RunningInstances(ByVal xDoc As XDocument, ByVal strPatientID As String) As List(Of XElement)
            Dim xInstances As List(Of XElement) = InstancesInProgress(xDoc, strPatientID)
            If xInstances.Count = 0 Then Throw New CIHDWSException(String.Format("病人{0}没有进行中的临床路径！", strPatientID))
            Return xInstances
        End Function

        ''' <summary>
        ''' The patient's pathway in progress that holds the phase instance.
        ''' </summary>
        Private Shared Function RunningInstance(ByVal xDoc As XDocument, ByVal strPatientID As String, ByVal clsPhaseIns As PhaseInstance) As XElement
            Dim xInstance As XElement = RunningInstances(xDoc, strPatientID).FirstOrDefault(Function(x) x.Elements("phaseInstance").Any(Function(y) y.@id = clsPhaseIns.id))
            If xInstance Is Nothing Then Throw New CIHDWSException("当前步骤已执行或不存在！")
            Return xInstance
        End Function

        Private Shared Function ToPhaseIDs(ByVal xPhase As XElement) As String()
            Return (xPhase.@toPhases & "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        End Function

        Private Shared Function PathwayElement(ByVal xDoc As XDocument, ByVal strPathwayID As String) As XElement
            Return xDoc.Root.Elements("pathway").First(Function(x) x.@id = strPathwayID)
        End Function

        ''' <summary>
        ''' Sets each scalar property from the attribute of the same name.
        ''' </summary>
        Private Shared Function Fill(Of T As New)(ByVal xElement As XElement) As T
            Dim obj As New T
            For Each xAttr As XAttribute In xElement.Attributes()
                Dim prop As Reflection.PropertyInfo = GetType(T).GetProperty(xAttr.Name.LocalName)
                If prop IsNot Nothing AndAlso (prop.PropertyType.IsPrimitive OrElse prop.PropertyType Is GetType(String)) Then
                    prop.SetValue(obj, Convert.ChangeType(xAttr.Value, prop.PropertyType), Nothing)
                End If
            Next
            Return obj
        End Function

        ''' <summary>
        ''' A phase's toPhases link to the pathway's own phase objects. As from the service, an empty
        ''' array comes as Nothing: a last phase has no toPhases, a phase without questions no questions.
        ''' </summary>
        Private Shared Function ReadPathway(ByVal xPathway As XElement, ByVal bOnlyBrief As Boolean) As Pathway
            Dim clsPathway As Pathway = Fill(Of Pathway)(xPathway)
            If bOnlyBrief Then Return clsPathway

            clsPathway.phases = xPathway.Elements("phase").Select(Function(xPhase)
                Dim clsPhase As Phase = Fill(Of Phase)(xPhase)
                clsPhase.unitItemGroups = xPhase.Elements("group").Select(Function(xGroup)
                    Dim clsGroup As UnitItemGroup = Fill(Of UnitItemGroup)(xGroup)
                    clsGroup.unitItems = xGroup.Elements("item").Select(Function(x) Fill(Of UnitItem)(x)).ToArray()
                    Return clsGroup
                End Function).ToArray()
                clsPhase.questions = xPhase.Elements("question").Select(Function(xQuestion)
                    Dim clsQuestion As Question = Fill(Of Question)(xQuestion)
                    clsQuestion.options = xQuestion.Elements("option").Select(Function(x) Fill(Of [Option])(x)).ToArray()
                    Return clsQuestion
                End Function).ToArray()
                Return clsPhase
            End Function).ToArray()

            For Each xPhase As XElement In xPathway.Elements("phase")
                Dim clsPhase As Phase = clsPathway.phases.First(Function(x) x.id = xPhase.@id)
                clsPhase.toPhases = ToPhaseIDs(xPhase).Select(Function(strID) clsPathway.phases.First(Function(x) x.id = strID)).ToArray()
                If clsPhase.toPhases.Length = 0 Then clsPhase.toPhases = Nothing
                If clsPhase.questions.Length = 0 Then clsPhase.questions = Nothing
            Next
            clsPathway.evaluationItems = xPathway.Elements("evaluationItem").Select(Function(x) Fill(Of EvaluationItem)(x)).ToArray()
            Return clsPathway
        End Function

        ''' <summary>
        ''' The current phase instance is the one still open (status 0), else the last one.
        ''' </summary>
        Private Shared Function ReadInstance(ByVal xDoc As XDocument, ByVal xInstance As XElement) As PathwayInstance
            Dim clsInstance As PathwayInstance = Fill(Of PathwayInstance)(xInstance)
            clsInstance.pathway = ReadPathway(PathwayElement(xDoc, xInstance.@pathway), False)
            clsInstance.phaseInstances = xInstance.Elements("phaseInstance").Select(Function(xPhaseIns)
                Dim clsPhaseIns As PhaseInstance = Fill(Of PhaseInstance)(xPhaseIns)
                clsPhaseIns.phase = clsInstance.pathway.phases.First(Function(x) x.id = xPhaseIns.@phase)
                Dim clsItems As IEnumerable(Of UnitItem) = clsPhaseIns.phase.unitItemGroups.SelectMany(Function(x) x.unitItems)
                clsPhaseIns.unitItemGroupIns = xPhaseIns.Elements("groupIns").Select(Function(xGroupIns)
                    Dim clsGroupIns As UnitItemGroupInstance = Fill(Of UnitItemGroupInstance)(xGroupIns)
                    clsGroupIns.unitItemIns = xGroupIns.Elements("itemIns").Select(Function(xItemIns)
                        Dim clsItemIns As UnitItemInstance = Fill(Of UnitItemInstance)(xItemIns)
                        clsItemIns.unitItem = clsItems.FirstOrDefault(Function(x) x.id = xItemIns.@item)
                        Return clsItemIns
                    End Function).ToArray()
                    Return clsGroupIns
                End Function).ToArray()
                ' A phase instance that holds no item instances yet shows its phase's template items.
                If clsPhaseIns.unitItemGroupIns.Length = 0 Then clsPhaseIns.unitItemGroupIns = Nothing
                Return clsPhaseIns
            End Function).ToArray()
            clsInstance.currentPhaseInstance = If(clsInstance.phaseInstances.FirstOrDefault(Function(x) x.status = 0), clsInstance.phaseInstances.LastOrDefault())
            Return clsInstance
        End Function

#End Region

    End Class

End Namespace
