' Designer half of a Windows Forms dialog: it declares the form's controls and a few import-state
' fields, builds the controls through InitializeComponent in the constructor, and frees the
' component container when the form is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmImportTextToDB
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAccountCategory As System.Windows.Forms.Label
    Friend WithEvents chkIsERi As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents myInvHelp As HelpProvider
    Friend WithEvents btnHelp As Button

    Dim PathtoTextFile As String
    Dim nJobStep As Integer
    Dim strBrokerNum As String = ""
    Dim sAmountFieldNameInCSV As String = ""
    Dim isFieldMappingHeaderFilled As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, not from a finalizer, and only if
        ' it was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
