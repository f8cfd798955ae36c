' Declares the designer-created controls of a setup form whose tab control holds three setup steps
' and a final verification page. It also declares a service-name constant, connection fields and
' the Dispose override. The handlers in the other part of the class read and write these controls
' by name, so renaming or retyping a control here must be matched there. Dispose releases the
' designer component container before handing off to smartScreenBase.
Option Explicit On
Option Strict On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class sql20030SetupConnection
    Inherits smartScreenBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gcTop As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Its pages tpStep1, tpStep2, tpStep3 and tpStepFinalize hold the controls for each setup step
    ''' and for the verification run.
    ''' </summary>
    Friend WithEvents xtabMaster As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tpStep1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcStep01_iCenter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnTestLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRetrieveDatabaseListing As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' tbUserName and tbPassword hold the i-Center login. The password is lowercased and encrypted
    ''' only when sent to the login service, while the saved setting keeps the text as typed.
    ''' </summary>
    Friend WithEvents tbUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tbPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSaveStep01 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' These are the server endpoint fields. Their Text values, including the chosen protocol item,
    ''' are joined into the service URL, so each protocol item's text must be usable as a URL
    ''' scheme.
    ''' </summary>
    Friend WithEvents txtAcServerPort As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtAcServerIPHost As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAcServerProtocol As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtAcServerConnectionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tpStep2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpStep3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcStep01_POSDatabase As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcStep03_RegisterClientSocket As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblConnectStatus As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' txtUserName and txtPassword are the POS SQL Server credentials, separate from the i-Center
    ''' login in tbUserName and tbPassword. Edits to them, to the two ButtonEdits below and to the
    ''' check box rebuild the text in txtConnectionString.
    ''' </summary>
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDatabaseName As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSQLServerInstanceName As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkIntegratedSecurity As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtConnectionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnTestPOSConnection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveStep2Setting As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' This lookup is bound to the company query. Its Text yields the company ID because
    ''' DisplayMember is set to AcCompanyID, and that text is what registration stores.
    ''' </summary>
    Friend WithEvents cboAcLocation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtAcClientSocketDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAcClientSocketID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSaveStep3Setting As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRetrieveLocationFromICenter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tpStepFinalize As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVerificationStatus As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' In these result groups, index 0 means the step passed and 1 means it failed. Index -1 is the
    ''' cleared state set at the start of each verification run.
    ''' </summary>
    Friend WithEvents txtStep3Result As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtStep2Result As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtStep1Result As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents btnVerify As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' This service name is passed together with the built URL whenever the login service
    ''' connection is reset.
    ''' </summary>
    Private Const STR_SmartIMSService As String = "SmartIMSService"

    ''' <summary>
    ''' DatabaseName, UserName, Password and IsIntegratedSecurity read their values straight from
    ''' the controls rather than from these fields.
    ''' </summary>
    Private FDatabaseInstanceName As String
    Private FDatabaseName As String
    Private FUserName As String
    Private FPassword As String
    Private FIntegratedSecurity As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not during finalization. The base
        ' class still gets its own cleanup call in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
