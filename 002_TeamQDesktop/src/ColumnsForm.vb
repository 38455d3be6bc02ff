' Windows Forms dialog whose constructor builds its controls via InitializeComponent and whose
' Dispose frees the designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ColumnsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private xAgentColumnSettings, xCallsColumnSettings As XElement
    Private xAllColumnSettings As IEnumerable(Of XElement)
    Private m_FormToolTips As ToolTip
    Private m_FormHelpProvider As HelpProvider = Nothing
    Private blnLoading As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped during finalization and when no components were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so base cleanup runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
