' Designer-generated half of a Windows Forms window. It declares the form's controls as Friend
' WithEvents fields, keeps a set of private working fields, builds the control tree in the
' constructor and releases its components on disposal. Any method of the class with a Handles
' clause on one of these fields is connected to the control when that field is assigned, which
' works only because the fields are declared WithEvents. The constructor must run
' InitializeComponent before any code reads a control field, since each one is Nothing until then.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class masParty
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each control is declared WithEvents, assigning a new instance to a field detaches
    ''' Handles-clause handlers from the old object and attaches them to the new one. Friend lets
    ''' other code in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents btnGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents chkGlobal As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCbalCr As System.Windows.Forms.TextBox
    Friend WithEvents txtCbalDr As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtMobNo As System.Windows.Forms.TextBox
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAadhar As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGoldOpen As System.Windows.Forms.TextBox
    Friend WithEvents txtSilverOpen As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtGoldOpenK As System.Windows.Forms.TextBox
    Friend WithEvents txtSilverOpenK As System.Windows.Forms.TextBox
    Friend WithEvents cmbODbCrK As System.Windows.Forms.ComboBox
    Friend WithEvents txtObalK As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As Label
    Friend WithEvents chkTCS As CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents cmbODbCr As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtObal As System.Windows.Forms.TextBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtGSTNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtPin As System.Windows.Forms.TextBox
    Friend WithEvents txtLicNo As System.Windows.Forms.TextBox
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents myToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents txtGetVchrNo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSecondary As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrimary As System.Windows.Forms.RadioButton
    Friend WithEvents LblUnderParty As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblUnderName As System.Windows.Forms.Label
    Friend WithEvents txtUnder As System.Windows.Forms.TextBox
    Friend WithEvents grpSelector As System.Windows.Forms.GroupBox
    Friend WithEvents btnCode As System.Windows.Forms.RadioButton
    Friend WithEvents btnAddress As System.Windows.Forms.RadioButton
    Friend WithEvents btnTelephone As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' ds starts as an empty DataSet rather than Nothing, so tables can be added to it or looked up
    ''' without first checking for a null reference.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Integer fields such as Flag and SearchColumn start at 0, while the String fields below start
    ''' as Nothing until something assigns them.
    ''' </summary>
    Dim Flag As Integer
    Dim OldTaxType As String
    Dim mFirstParty As String
    Dim OldGroupType As String
    Dim OldUnderParty As String
    Dim UnderCode As String
    Dim OldCity As String

    Dim xSystem As String
    Dim SearchColumn As Integer
    Dim SearchType As String

    Dim DefaultSaleTax As String
    Dim DefaultPurchaseTax As String
    Dim DefaultTax As String
    Dim BtoB As String

    Dim xOCode As String
    Dim oGroup As String
    Dim xOUnder As String
    Dim xPartyType As String

    ''' <summary>
    ''' InitializeComponent has to be the first call. Until it runs every control field is Nothing,
    ''' and assigning each WithEvents field is what connects its Handles-clause handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the window handle and child controls are still released.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects may already be gone, so components is touched only on explicit disposal. It
            ' is also Nothing when the form holds no container components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
