' Sustituto del control ActiveX del reproductor de Windows Media (AxWMPLib.AxWindowsMediaPlayer),
' usado para correr y probar el programa aquí. No reproduce nada: muestra el nombre de lo que
' "reproduce" y, 5 segundos después de play(), avisa que terminó (PlayStateChange con newState 8,
' fin del medio). stop() cancela ese aviso.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event PlayStateChange(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)

        Private WithEvents Fin As New System.Windows.Forms.Timer With {.Interval = 5000}
        Private _URL As String = ""

        Public ReadOnly Property Ctlcontrols As Controles
        Public Property OcxState As AxHost.State

        Public Sub New()
            Ctlcontrols = New Controles(Me)
            BackColor = Color.Black
            ForeColor = Color.White
        End Sub

        Public Property URL As String
            Get
                Return _URL
            End Get
            Set(value As String)
                _URL = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, _URL, Font, ClientRectangle, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Private Sub Fin_Tick(sender As Object, e As EventArgs) Handles Fin.Tick
            Fin.Stop()
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(8))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Fin.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' Los controles de reproducción (Ctlcontrols.play() / .stop()).
        Public Class Controles
            Private ReadOnly Reproductor As AxWindowsMediaPlayer

            Friend Sub New(reproductor As AxWindowsMediaPlayer)
                Me.Reproductor = reproductor
            End Sub

            Public Sub play()
                Reproductor.Fin.Stop()
                Reproductor.Fin.Start()
            End Sub

            Public Sub [stop]()
                Reproductor.Fin.Stop()
            End Sub
        End Class
    End Class

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

End Namespace
