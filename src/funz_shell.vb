''' <summary>
''' Polls running processes on a background thread every 200 ms and kills any windowed program that
''' the customer's software list rules out. Shell_Avvia clears the stop flag and starts the loop in
''' Controlla, and Shell_Arresta aborts that thread and sets the flag. The only state shared with
''' the rest of the program is the form passed to the constructor. Its security switch, list mode
''' and list text are reread on every scan, so a change takes effect within one cycle.
''' </summary>
Public Class funz_shell

#Region "PROPRIETA"

    Public FrHome As Fr_Home

    Dim shell_qta As Integer = 0
    ''' <summary>
    ''' Replaced on every Shell_Avvia call, and Shell_Arresta aborts only the thread currently held
    ''' here.
    ''' </summary>
    Public ThreadShell As Threading.Thread
    ''' <summary>
    ''' The loop in Controlla keeps running while this is False and ends once it becomes True.
    ''' </summary>
    Dim fine As Boolean = False

#End Region

#Region "METODI"

    Sub New(ByVal f As Fr_Home)

        FrHome = f

        ' Legge il num delle shell gia aperte
        Dim p() As Process = Process.GetProcesses()
        shell_qta = p.Length

    End Sub

    Public Sub Shell_Avvia()

        fine = False
        ThreadShell = New Threading.Thread(AddressOf Controlla)
        ThreadShell.Start()

    End Sub

    Public Sub Shell_Arresta()

        If Not IsNothing(ThreadShell) Then
            ThreadShell.Abort()
            ThreadShell = Nothing
        End If

        fine = True

    End Sub

    Private Sub Controlla()

        While fine = False

            ' se la sicurezza e spenta non attua nulla
            If FrHome.Login_Sicurezza_OnOff <> "off" Then

                Dim proc As Process
                Dim i As Integer
                Dim p() As Process
                Dim process_name As String
                Dim primo_carat As String

                p = Process.GetProcesses()

                For i = 0 To p.Length - 1

                    proc = p(i)
                    ' A process that ends during the scan, or that may not be killed, is passed over.
                    Try

                    ' Only processes with a non-empty main window title are checked, so windowless
                    ' and background processes are never killed.
                    If proc.MainWindowTitle > "" Then

                        process_name = LCase(proc.ProcessName)

                        ' il seguenti devono essere sempre escluse
                        If process_name <> "explorer" _
                            AndAlso process_name <> "devenv" _
                            AndAlso process_name <> "internav" _
                            AndAlso process_name <> "internavclient" _
                            AndAlso process_name <> "internavclientagg" _
                            Then

                            ' The mode digit decides the rule: "0" allows everything, "1" treats
                            ' the list as forbidden names, and "2" treats it as the only allowed
                            ' names. Any other value does nothing.
                            primo_carat = FrHome.var.Cliente_Software_Tipo

                            If primo_carat = "0" Then

                                ' tutte le shell ammesse

                            ElseIf primo_carat = "1" Then

                                ' shell non ammesse

                                If InStr(LCase(FrHome.var.Cliente_Software_Txt), "<" & LCase(proc.ProcessName) & ">", CompareMethod.Text) > 0 Then
                                    ' Names are matched whole inside angle brackets, ignoring
                                    ' case. With the list "<notepad><calc>", a process named
                                    ' Notepad matches "<notepad>", but one named note does not
                                    ' match.
                                    proc.Kill()
                                End If

                            ElseIf primo_carat = "2" Then

                                ' shell ammesse

                                If InStr(LCase(FrHome.var.Cliente_Software_Txt), "<" & LCase(proc.ProcessName) & ">", CompareMethod.Text) = 0 Then
                                    ' In allow mode every name missing from the list is killed, so
                                    ' an empty list closes every windowed program outside the
                                    ' fixed exclusions above.
                                    proc.Kill()
                                End If

                            End If

                        End If

                    End If
                    Catch ex As Exception
                    End Try

                Next

            End If

            ' The 200 ms pause bounds how long a ruled-out window can stay open and keeps the loop
            ' from spinning.
            Threading.Thread.Sleep(200)

        End While

    End Sub

#End Region

End Class
