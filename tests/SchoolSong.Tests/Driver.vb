Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes the form through the program's own MyApplication and drives it as a user would.
''' </summary>
Friend Module Driver

    Private Const WM_KEYDOWN As Integer = &H100

    Friend Class Launcher
        Inherits Global.SchoolSong.My.MyApplication

        Public Function CreateForm() As Global.SchoolSong.SchoolSong
            OnCreateMainForm()
            Return CType(MainForm, Global.SchoolSong.SchoolSong)
        End Function
    End Class

    Function OpenForm() As Global.SchoolSong.SchoolSong
        Dim form = New Launcher().CreateForm()
        form.Show()
        Pump(100)
        Return form
    End Function

    ''' <summary>
    ''' Hands a key press to the focused control, as the message loop does.
    ''' </summary>
    Sub Press(form As Form, key As Keys)
        Dim target As Control = If(form.ActiveControl, form)
        Dim msg = Message.Create(target.Handle, WM_KEYDOWN, New IntPtr(key), IntPtr.Zero)
        If Not target.PreProcessMessage(msg) Then
            GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {msg})
        End If
    End Sub

    Sub Pump(ms As Integer)
        Dim clock = Stopwatch.StartNew()
        Do While clock.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    Function Field(Of T)(form As Object, name As String) As T
        Return CType(form.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), T)
    End Function
End Module
