Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_printer
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pPrinter As PrinterQueueWatch.PrinterMonitorComponent

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pPrinter = New PrinterQueueWatch.PrinterMonitorComponent(Me.components)
        Me.SuspendLayout()
        '
        'pPrinter
        '
        Me.pPrinter.MonitorJobEventInformationLevel = CType(1, PrinterQueueWatch.PrinterMonitorComponent.MonitorJobEventInformationLevels)
        '
        'uc_printer
        '
        Me.Name = "uc_printer"
        Me.Size = New System.Drawing.Size(200, 30)
        Me.ResumeLayout(False)

    End Sub

End Class
