' Stand-in for the PrinterQueueWatch component: one spool folder per printer, named after the
' printer under the folder that INTERNAV_SPOOL names (default: "spool" beside the program). A job
' file dropped there ("machine=", "printer=", "pages=", "copies=" lines) is read once and removed;
' as a print queue does, every monitor of that printer then raises JobAdded, then JobDeleted with
' its PrintJob, on the thread that set its DeviceName.
Imports System.Collections.Generic
Imports System.IO
Imports System.Threading

Namespace PrinterQueueWatch

    ''' <summary>
    ''' No overview here, since this file's first line of code is an unnumbered Imports.
    ''' </summary>
    Public Class PrintJob
        Public Property MachineName As String = ""
        Public Property PrinterName As String = ""
        Public Property PagesPrinted As Integer
        Public Property Copies As Integer = 1
    End Class

    Public Class PrintJobEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrintJob As PrintJob
        Public Sub New(ByVal job As PrintJob)
            _PrintJob = job
        End Sub
    End Class

    Public Class PrinterMonitorComponent
        Inherits System.ComponentModel.Component

        Public Enum MonitorJobEventInformationLevels
            MaximumJobInformation = 1
        End Enum

        Public Event JobAdded(ByVal sender As Object, ByVal e As PrintJobEventArgs)
        Public Event JobDeleted(ByVal sender As Object, ByVal e As PrintJobEventArgs)
        ''' <summary>
        ''' JobSet, JobWritten and PrinterInformationChanged are declared but never raised here, and
        ''' MonitorJobEventInformationLevel changes nothing. The library's monitor raises these as a
        ''' real queue's jobs and printer settings change.
        ''' </summary>
        Public Event JobSet(ByVal sender As Object, ByVal e As PrintJobEventArgs)
        Public Event JobWritten(ByVal sender As Object, ByVal e As PrintJobEventArgs)
        Public Event PrinterInformationChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Property MonitorJobEventInformationLevel As MonitorJobEventInformationLevels

        Private Shared ReadOnly monitors As New List(Of PrinterMonitorComponent)
        Private Shared ReadOnly watchers As New Dictionary(Of String, FileSystemWatcher)
        Private context As SynchronizationContext
        Private _DeviceName As String = ""

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Shared Function SpoolFolder(ByVal printer As String) As String
            Dim root As String = Environment.GetEnvironmentVariable("INTERNAV_SPOOL")
            If String.IsNullOrEmpty(root) Then root = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "spool")
            Return Path.Combine(root, printer)
        End Function

        Public Property DeviceName As String
            Get
                Return _DeviceName
            End Get
            Set(ByVal value As String)
                _DeviceName = value
                context = If(SynchronizationContext.Current, New SynchronizationContext())
                Dim folder As String = SpoolFolder(value)
                Directory.CreateDirectory(folder)
                SyncLock monitors
                    If Not monitors.Contains(Me) Then monitors.Add(Me)
                    If watchers.ContainsKey(folder) Then Return
                    Dim watcher As New FileSystemWatcher(folder)
                    AddHandler watcher.Created, Sub(s, e) Spooled(value, e.FullPath)
                    watcher.EnableRaisingEvents = True
                    watchers(folder) = watcher
                End SyncLock
            End Set
        End Property

        ''' <summary>Reads the job file, removes it and tells every monitor of the printer.</summary>
        Private Shared Sub Spooled(ByVal printer As String, ByVal file As String)
            Dim job As New PrintJob With {.PrinterName = printer}
            Thread.Sleep(100)
            Try
                For Each line As String In System.IO.File.ReadAllLines(file)
                    Dim pair As String() = line.Split("="c)
                    If pair.Length <> 2 Then Continue For
                    Select Case pair(0).Trim().ToLower()
                        Case "machine" : job.MachineName = pair(1).Trim()
                        Case "printer" : job.PrinterName = pair(1).Trim()
                        Case "pages" : job.PagesPrinted = CInt(pair(1))
                        Case "copies" : job.Copies = CInt(pair(1))
                    End Select
                Next
                System.IO.File.Delete(file)
            Catch ex As IOException
                Return
            End Try
            SyncLock monitors
                For Each m As PrinterMonitorComponent In monitors.FindAll(Function(x) x._DeviceName = printer)
                    m.context.Post(Sub(state) m.Raise(job), Nothing)
                Next
            End SyncLock
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            SyncLock monitors
                monitors.Remove(Me)
            End SyncLock
            MyBase.Dispose(disposing)
        End Sub

        Private Sub Raise(ByVal job As PrintJob)
            RaiseEvent JobAdded(Me, New PrintJobEventArgs(job))
            RaiseEvent JobDeleted(Me, New PrintJobEventArgs(job))
        End Sub

    End Class

End Namespace
