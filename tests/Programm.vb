Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as its main form Rahmen, on one UI thread where its forms live, and
''' runs every test step there.
''' </summary>
Friend Module Programm
    Private Kontrolle As Control
    Public ReadOnly Daten As String = Path.Combine(Path.GetDirectoryName(GetType(Programm).Assembly.Location), "Daten")

    ''' <summary>Runs a step on the UI thread; the program is started first.</summary>
    Public Sub UI(ByVal schritt As Action)
        If Kontrolle Is Nothing Then
            Dim bereit As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    Kontrolle = New Control
                                    Kontrolle.CreateControl()
                                    Dim h As IntPtr = Kontrolle.Handle
                                    Dim r As Rahmen = Global.FastImageViewer.My.MyProject.Forms.Rahmen
                                    GetType(Rahmen).GetField("ProgPar", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(r, New String() {"FastImageViewer"})
                                    r.Show()
                                    Application.DoEvents()
                                    bereit.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            bereit.WaitOne()
        End If
        ' A dialog that never closes must not stop the whole run.
        ' Each test starts without unsaved changes, so no question waits for an answer it did not give.
        Dim ar As IAsyncResult = Kontrolle.BeginInvoke(Sub()
                                                           geändert = False
                                                           schritt()
                                                       End Sub)
        If Not ar.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("UI step")
        Kontrolle.EndInvoke(ar)
    End Sub

    Public ReadOnly Property F As Global.FastImageViewer.My.MyProject.MyForms
        Get
            Return Global.FastImageViewer.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Calls a private method of the program's object.</summary>
    Public Function Rufe(ByVal obj As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return obj.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(obj, args)
    End Function

    ''' <summary>Clicks a control as the mouse would.</summary>
    Public Sub Klick(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Acts on the next dialog of type T as soon as it is open (for modal dialogs).</summary>
    Public Sub Beim(Of T As Form)(ByVal tun As Action(Of T))
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each fo As Form In Application.OpenForms
                                    If TypeOf fo Is T AndAlso fo.Visible Then
                                        tm.Stop()
                                        tun(CType(fo, T))
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Answers the next question of Entscheiden.</summary>
    Public Sub Antwort(ByVal ja As Boolean)
        Beim(Of Entscheiden)(Sub(d) Klick(If(ja, d.Ja, d.Nein)))
    End Sub

    ''' <summary>Lets the UI thread work for the given time.</summary>
    Public Sub Warten(ByVal ms As Integer)
        Dim bis As Date = Now.AddMilliseconds(ms)
        While Now < bis
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Opens a file in Rahmen the way the explorer does.</summary>
    Public Sub Öffnen(ByVal datei As String)
        geändert = False
        DateiNameParts(datei)
        F.Rahmen.DateiGewählt()
    End Sub

    Public Function Log() As String
        Return F.Protokoll.RTP.Text
    End Function

    ''' <summary>A new empty folder for a test's files.</summary>
    Public Function Ordner() As String
        Dim o As String = Path.Combine(Path.GetTempPath, "FIV" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(o)
        Return o
    End Function

    Public Function Bild(ByVal datei As String, ByVal w As Integer, ByVal h As Integer) As String
        Using b As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.FromArgb(200, 100, 50))
            End Using
            SaveCompJPEG(datei, b, 90)
        End Using
        Return datei
    End Function
End Module
