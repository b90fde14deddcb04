Public Class Fr_Messaggio2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Enum FadeFlag
        FADEIN = 0
        FADEOUT = 1
    End Enum
    ''' <summary>
    ''' Percent added to or removed from Opacity on each FadeTimer tick; it stays 0 until
    ''' Transition_Step is assigned.
    ''' </summary>
    Private intTransitionStep As Integer = 0
    Private bFadeEnabled As Boolean = False
    Public Status As FadeFlag = FadeFlag.FADEIN

#Region "TRANSDPARENZA"
    Public Property Transition_Time() As Integer
        Get
            Return FadeTimer.Interval()
        End Get
        Set(ByVal Value As Integer)
            ' Zero, negative or above-1000 values fall back to a 1 ms interval rather than being
            ' rejected.
            If Value <= 0 Or Value > 1000 Then
                FadeTimer.Interval = 1
            Else
                FadeTimer.Interval = Value
            End If
        End Set
    End Property
    Public Property Transition_Step() As Integer
        Get
            Return intTransitionStep
        End Get
        Set(ByVal Value As Integer)
            ' Values outside 1 to 50 become 5; a step of 25, for example, moves Opacity by 0.25
            ' per tick.
            If Value < 1 Or Value > 50 Then
                intTransitionStep = 5
            Else
                intTransitionStep = Value
            End If
        End Set
    End Property
    Public Property ffFadeEnabled() As Boolean
        Get
            Return bFadeEnabled
        End Get
        Set(ByVal Value As Boolean)
            bFadeEnabled = Value
            ' Turning fade off snaps the form to full opacity, stops FadeTimer and leaves Status
            ' at FADEIN.
            If Not Value Then
                Opacity = 1
                FadeTimer.Enabled = False
                Status = FadeFlag.FADEIN
            End If
        End Set
    End Property
#End Region

    Private Sub Fr_Messaggio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

#Region "TRANSDPARENZA"
    Private Sub FadeTimer_Tick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles FadeTimer.Tick
        Select Case Status
            Case FadeFlag.FADEIN
                ' The Form clamps Opacity at 1, so this test ends fade-in, and the designer leaves
                ' Opacity at 1, so unless a caller lowers it first, the first tick lands here.
                If Opacity >= 1 Then
                    FadeTimer.Enabled = False
                    Status = FadeFlag.FADEOUT
                    ' Timer_Close, at 5000 ms, closes the form about five seconds after full
                    ' opacity.
                    Timer_Close.Enabled = True
                Else
                    Opacity += (intTransitionStep / 100)
                End If
            Case FadeFlag.FADEOUT
                ' Fade-out stops at half opacity: with step 25 from 1.0, two ticks reach 0.5 and
                ' the third closes the form.
                If Opacity <= 0.5 Then
                    FadeTimer.Enabled = False
                    Status = FadeFlag.FADEIN
                    Me.Close()
                Else
                    Opacity -= (intTransitionStep / 100)
                End If
        End Select
    End Sub
#End Region

    Private Sub L_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Timer_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        Me.Close()
    End Sub
End Class
