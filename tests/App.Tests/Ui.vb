Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests do as a user would: the sample data put back before each test, controls found by
''' name, clicks, and modal dialogs answered while they are open.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Protected Shared ReadOnly DataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClinicalPathwayData.xml")
    Private Shared ReadOnly SampleData As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleData.xml"))
    Private ReadOnly m_forms As New List(Of Form)

    Protected Sub New()
        File.WriteAllText(DataFile, SampleData)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In m_forms
            frm.Dispose()
        Next
        File.WriteAllText(DataFile, SampleData)
    End Sub

    ''' <summary>
    ''' Shows a form as the host would and closes it after the test.
    ''' </summary>
    Protected Function Shown(Of T As Form)(ByVal frm As T) As T
        m_forms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' CPMainForm for a patient of the sample data, as the start opens it.
    ''' </summary>
    Protected Function OpenPatient(ByVal strPatientID As String, ByVal nVisitID As Integer, Optional ByVal bAdmin As Boolean = False) As ClinicalPathWay.CPMainForm
        ClinicalPathWay.Program.ReadPatient({strPatientID, nVisitID.ToString(), "张三", "男", "Z0001", "急性阑尾炎"})
        Return Shown(ClinicalPathWay.Program.NewMainForm(bAdmin))
    End Function

    Protected Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal strName As String) As T
        Return parent.Controls.Find(strName, True).OfType(Of T)().Single()
    End Function

    Protected Shared Function All(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim lst As New List(Of T)
        For Each ctrl As Control In parent.Controls
            If TypeOf ctrl Is T Then lst.Add(CType(ctrl, T))
            lst.AddRange(All(Of T)(ctrl))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' A mouse click on the control.
    ''' </summary>
    Protected Shared Sub Click(ByVal ctrl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctrl, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action; each modal dialog it opens is handed, in turn, to the next answer, which
    ''' closes it as a user would. An answer runs outside the timer's tick, so that a dialog it opens
    ''' in turn is answered too. A dialog beyond the answers, or a failing answer, is cancelled and
    ''' fails the test.
    ''' </summary>
    Protected Shared Sub Answering(ByVal act As Action, ParamArray answers As Action(Of Form)())
        Dim queAnswers As New Queue(Of Action(Of Form))(answers)
        Dim lstSeen As New List(Of Form)
        Dim lstFaults As New List(Of String)
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     Dim frmDialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not lstSeen.Contains(x))
                                     If frmDialog Is Nothing Then Return
                                     lstSeen.Add(frmDialog)
                                     If queAnswers.Count = 0 Then
                                         lstFaults.Add("unexpected dialog " & frmDialog.GetType().Name)
                                         frmDialog.DialogResult = DialogResult.Cancel
                                         Return
                                     End If
                                     Dim answer As Action(Of Form) = queAnswers.Dequeue()
                                     frmDialog.BeginInvoke(New MethodInvoker(Sub()
                                                                                 Try
                                                                                     answer(frmDialog)
                                                                                 Catch ex As Exception
                                                                                     lstFaults.Add(ex.ToString())
                                                                                     frmDialog.DialogResult = DialogResult.Cancel
                                                                                 End Try
                                                                             End Sub))
                                 End Sub
            tmr.Start()
            act()
        End Using
        Assert.Empty(lstFaults)
        Assert.Empty(queAnswers)
    End Sub

    ''' <summary>
    ''' A message box answered with the given button, keeping its text (which Mono's message box
    ''' draws itself, from a field).
    ''' </summary>
    Protected Shared Function Reply(ByVal eResult As DialogResult, Optional ByVal lstTexts As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(frm As Form)
                   If lstTexts IsNot Nothing Then lstTexts.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                   frm.DialogResult = eResult
               End Sub
    End Function

End Class
