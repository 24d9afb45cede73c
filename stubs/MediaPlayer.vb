' Stand-in for the Windows Media Player ActiveX control (AxWMPLib, WMPLib), which this machine
' lacks. It shows the name of the file it holds and plays nothing; a file that cannot be read
' raises MediaError with the HRESULT of the read failure.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxWMPLib

    Public Delegate Sub _WMPOCXEvents_MediaErrorEventHandler(ByVal sender As Object, ByVal e As _WMPOCXEvents_MediaErrorEvent)

    Public Class _WMPOCXEvents_MediaErrorEvent
        Public pMediaObject As Object
        Public Sub New(ByVal pMediaObject As Object)
            Me.pMediaObject = pMediaObject
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private _url As String = ""
        ''' <summary>
        ''' OcxState is only stored here; on an AxHost control it carries the saved state of the
        ''' ActiveX control.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public ReadOnly Property Ctlcontrols As New WMPLib.WMPControls
        Public Event MediaError As _WMPOCXEvents_MediaErrorEventHandler

        Public Property URL As String
            Get
                Return _url
            End Get
            Set(ByVal value As String)
                _url = value
                Invalidate()
                Try
                    Using s As New IO.FileStream(value, IO.FileMode.Open, IO.FileAccess.Read)
                        s.ReadByte()
                    End Using
                Catch ex As Exception
                    RaiseEvent MediaError(Me, New _WMPOCXEvents_MediaErrorEvent(New WMPLib.Media(value, ex.HResult)))
                End Try
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Color.Black)
            TextRenderer.DrawText(e.Graphics, IO.Path.GetFileName(_url), Font, ClientRectangle, Color.White,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace WMPLib

    Public Interface IWMPErrorItem
        ReadOnly Property errorCode As Integer
    End Interface

    Public Interface IWMPMedia2
        ReadOnly Property [Error] As IWMPErrorItem
        ReadOnly Property sourceURL As String
    End Interface

    Public Class WMPControls
        ''' <summary>
        ''' Stop does nothing here, since nothing plays; the Windows Media Player control halts
        ''' playback.
        ''' </summary>
        Public Sub [stop]()
        End Sub
    End Class

    Public Class Media
        Implements IWMPMedia2, IWMPErrorItem
        Private ReadOnly _url As String
        Private ReadOnly _code As Integer
        Public Sub New(ByVal url As String, ByVal code As Integer)
            _url = url
            _code = code
        End Sub
        Public ReadOnly Property [Error] As IWMPErrorItem Implements IWMPMedia2.Error
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property sourceURL As String Implements IWMPMedia2.sourceURL
            Get
                Return _url
            End Get
        End Property
        Public ReadOnly Property errorCode As Integer Implements IWMPErrorItem.errorCode
            Get
                Return _code
            End Get
        End Property
    End Class

End Namespace
