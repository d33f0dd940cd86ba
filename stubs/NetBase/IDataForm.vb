' Stand-in for the maker's framework: the contract of an employee data form (IDataForm), which
' EmployeeLoader and frmMain keep in their registries of open forms, and the older contract
' (IDataFormImplementation) that the developer copy of the PERS data form still names.
' Shaped as the program's callers use them: SaveData() and SaveData(Nothing), DisplayData().
Namespace TELTANORSystem.TELTANORNetBase
    Public Interface IDataForm
        Event DataFormClosed(ByVal sender As IDataForm, ByVal emp As Object, ByVal header As String)
        Event DataFormShown(ByVal sender As IDataForm, ByVal emp As Object, ByVal header As String)
        Event DataObjectChanged(ByVal sender As IDataForm, ByVal oldEmp As Object, ByVal newEmp As Object)

        ReadOnly Property CloseCancelled() As Boolean
        ReadOnly Property ClosedBySpeedLinkTray() As Boolean
        Property CurrentDataObject() As Object
        Property HatchColor() As System.Drawing.Color
        Property Header() As String
        Property ID() As String
        ReadOnly Property IsDirty() As Boolean
        Property IsLinked() As Boolean
        Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        ReadOnly Property otherObsjDD() As System.Windows.Forms.ToolStripDropDownButton
        ReadOnly Property switchToTSM() As System.Windows.Forms.ToolStripMenuItem

        Sub CloseForm(ByVal caller As Object)
        Sub DeleteData(ByVal data As Object)
        Sub DisplayData()
        Sub GetData(ByVal data As Object)
        Sub ResetDirtyFlag()
        Sub SaveData(Optional ByVal data As Object = Nothing)
        Sub ShowForm(ByVal caller As Object)
        Sub ValidateData(ByVal data As Object)
    End Interface

    Public Interface IDataFormImplementation
        ReadOnly Property IsDirty() As Boolean
        Sub CloseForm(ByVal caller As Object)
        Sub DisplayData()
        Sub DisplayEmployeeName(ByVal EmpName As String)
        Sub DisplayMode()
        Sub DisplayStatus(ByVal message As String)
        Sub ReportingPeriodWasUpdated(ByVal fullyear As Integer, ByVal month As Integer)
        Sub ResetDirtyFlag()
        Sub SaveData(ByVal data As Object)
    End Interface
End Namespace

Namespace QSSSystem.QSSNetBase
    Public Interface IDataForm
        Inherits Global.TELTANORSystem.TELTANORNetBase.IDataForm
    End Interface
End Namespace
