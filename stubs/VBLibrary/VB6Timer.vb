' Stand-in for the VB6 migration run-time's timer control (Timer): Interval in milliseconds, 0 = stopped; Enabled; event Timer().
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6Timer
        Inherits Component

        Private WithEvents mTimer As New System.Windows.Forms.Timer()
        Private mInterval As Integer
        Private mEnabled As Boolean = True

        Public Event Timer()

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Name6 As String
        Public Property ParentForm As Form

        ' Milliseconds between Timer events; 0 stops the timer as in VB6.
        Public Property Interval As Integer
            Get
                Return mInterval
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Interval")
                mInterval = value
                Apply()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                Apply()
            End Set
        End Property

        ' Runs while Enabled and Interval > 0; a change of either restarts the count.
        Private Sub Apply()
            mTimer.Stop()
            If mEnabled AndAlso mInterval > 0 Then
                mTimer.Interval = mInterval
                mTimer.Start()
            End If
        End Sub

        ' As in VB6, a tick that comes while the Timer handler still runs (e.g. during a modal
        ' dialog it opened) is dropped.
        Private mNoEvento As Boolean

        Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
            If mNoEvento Then Exit Sub
            mNoEvento = True
            Try
                RaiseEvent Timer()
            Finally
                mNoEvento = False
            End Try
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
