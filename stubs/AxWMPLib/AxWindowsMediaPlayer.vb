' Stand-in for Windows Media Player's ActiveX control (AxWMPLib), a host that can't be had here.
' It holds the members SchoolSong calls; play and stop print a line naming the URL instead of
' playing sound.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private urlValue As String = ""

        Public Property OcxState As AxHost.State

        Public ReadOnly Property settings As New PlayerSettings()

        Public ReadOnly Property Ctlcontrols As PlayerControls

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
        End Sub

        ' Like the control, loading a URL starts playback unless autoStart is off.
        Public Property URL As String
            Get
                Return urlValue
            End Get
            Set(value As String)
                urlValue = value
                If settings.autoStart Then Ctlcontrols.play()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Class PlayerSettings
            Public Property autoStart As Boolean = True
        End Class

        Public Class PlayerControls
            Private ReadOnly player As AxWindowsMediaPlayer

            Friend Sub New(player As AxWindowsMediaPlayer)
                Me.player = player
            End Sub

            Public Sub play()
                Console.WriteLine("wmpCheer: play " & player.URL)
            End Sub

            Public Sub [stop]()
                Console.WriteLine("wmpCheer: stop " & player.URL)
            End Sub
        End Class
    End Class
End Namespace
