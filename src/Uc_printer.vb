Imports PrinterQueueWatch

Public Class uc_printer
    ''' <summary>
    ''' Receives every PrintJob that pPrinter reports through JobDeleted, in arrival order. Nothing
    ''' in this class removes entries, so the list holds every job that has left the queue since the
    ''' control was created.
    ''' </summary>
    Public Arr_Job As New ArrayList
    Public importo_printer As Integer


    Private Sub uc_printer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub pPrinter_JobAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrinter.JobAdded
    End Sub

    Private Sub pPrinter_JobDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrinter.JobDeleted
        Dim a As PrintJob
        ' The handler receives plain EventArgs, so the argument is cast to PrintJobEventArgs to
        ' reach the job; an argument of any other type raises InvalidCastException here.
        a = CType(e, PrintJobEventArgs).PrintJob
        Arr_Job.Add(a)

    End Sub

    Private Sub pPrinter_JobSet(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pPrinter.JobSet


    End Sub

    Private Sub pPrinter_JobWritten(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrinter.JobWritten
    End Sub

    Private Sub pPrinter_PrinterInformationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pPrinter.PrinterInformationChanged

    End Sub

End Class
