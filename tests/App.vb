Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once through its own start (My.Application) on a UI thread of its own, and
''' runs test steps there. Message and input boxes that a step opens are answered and their texts
''' kept in Said.
''' </summary>
Friend Module App
    ''' <summary>
    ''' Set by Start once Fmain is found among the open forms; Ui runs every step through it.
    ''' </summary>
    Public Main As Fmain
    ''' <summary>
    ''' Grows with each box answered in any test; nothing here clears it, so a timeout message shows
    ''' every box text so far.
    ''' </summary>
    Public Said As New List(Of String)

    Public ReadOnly Property Settings As nordanix.My.MySettings
        Get
            Return nordanix.My.MySettings.Default
        End Get
    End Property
    Public Answer As String = ""

    Public Sub Start()
        ' Makes repeated calls cheap, and keeps Ui's own call back into Start from starting a
        ' second program.
        If Main IsNot Nothing Then Exit Sub
        Dim t As New Thread(Sub() nordanix.My.MyProject.Application.Run(New String() {}))
        ' Single-threaded apartment, which WinForms forms and drag and drop need.
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Dim until As Date = Date.Now.AddSeconds(30)
        Do While Main Is Nothing And Date.Now < until
            Thread.Sleep(100)
            Main = Application.OpenForms.OfType(Of Fmain).FirstOrDefault
        Loop
        ' Mbl is read on the UI thread only, so that its forms are made there, as in the program.
        Do While (Not Main.IsHandleCreated OrElse Not Ui(Function() Loaded And Not Main.TStart.Enabled)) And Date.Now < until
            Thread.Sleep(100)
        Loop
        If Not Ui(Function() Loaded) Then Throw New Exception("not started: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name & " " & f.Text)))
    End Sub

    ''' <summary>Runs a step on the UI thread and waits for it, answering any box it opens.</summary>
    Public Sub Ui(ByVal stepCode As Action)
        Ui(Function()
               stepCode()
               Return True
           End Function)
    End Sub

    Public Function Ui(Of T)(ByVal stepCode As Func(Of T)) As T
        Start()
        Dim failed As Exception = Nothing
        Dim result As T
        ' BeginInvoke rather than Invoke keeps this thread free to answer a modal box the step
        ' opens; otherwise that box would block both threads.
        Dim r As IAsyncResult = Main.BeginInvoke(Sub()
                                                     Try
                                                         ' An exception is caught here rather than left on
                                                         ' the UI thread, and is thrown again on the test
                                                         ' thread once the step is done.
                                                         result = stepCode()
                                                     Catch ex As Exception
                                                         failed = ex
                                                     End Try
                                                 End Sub)
        Dim until As Date = Date.Now.AddSeconds(30)
        Do Until r.IsCompleted Or Date.Now > until
            Thread.Sleep(50)
            ' ToArray takes a snapshot, since answering a box changes OpenForms during the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                Dim box As Form = f
                If box.Modal AndAlso box IsNot Main Then
                    ' Half a second lets the box finish showing before its controls are read.
                    Thread.Sleep(500)
                    ' Runs on the UI thread; this works while the step sits in a modal loop,
                    ' because that loop still handles invoked calls.
                    Main.Invoke(Sub() AnswerBox(box))
                End If
            Next
        Loop
        ' After 30 s the step is reported along with every box text kept so far.
        If Not r.IsCompleted Then Throw New TimeoutException("step still running; boxes said: " & String.Join(" | ", Said))
        Main.EndInvoke(r)
        If failed IsNot Nothing Then Throw New Exception(failed.Message, failed)
        Return result
    End Function

    Private Sub AnswerBox(ByVal box As Form)
        If box.IsDisposed OrElse Not box.Visible Then Exit Sub
        Dim texts As New List(Of String)
        Dim buttons As New List(Of Button)
        For Each c As Control In All(box)
            If TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) Then
                c.Text = Answer
            ElseIf TypeOf c Is Button Then
                buttons.Add(c)
            ElseIf TypeOf c Is Label Then
                texts.Add(c.Text)
            End If
        Next
        ' Every non-public String field of the box's class is added too, so text the box holds
        ' outside labels also lands in Said.
        For Each f As FieldInfo In box.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If f.FieldType Is GetType(String) Then texts.Add(f.GetValue(box))
        Next
        Said.Add(String.Join(" ", texts))
        Dim names() As String = {"OK", "Yes", "Open", "确定"}
        ' Mnemonic ampersands are removed first, so a button captioned &OK matches OK; the first
        ' match in control order is pressed, and with none the box is just closed.
        Dim pick As Button = buttons.FirstOrDefault(Function(b) names.Contains(b.Text.Replace("&", "")))
        If pick IsNot Nothing Then pick.PerformClick() Else box.Close()
    End Sub

    Private Iterator Function All(ByVal c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each j As Control In All(k)
                Yield j
            Next
        Next
    End Function

    ''' <summary>Raises a control's event as a user would, through its protected On... method.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal e As EventArgs)
        ' The method is looked up by name and by exactly e's runtime type, such as OnMouseDown
        ' with a MouseEventArgs; a subclass of the parameter type finds no method.
        target.GetType.GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType}, Nothing).Invoke(target, New Object() {e})
    End Sub

    Public Function Drop(ByVal ParamArray files() As String) As DragEventArgs
        ' The files go in as a FileDrop list, the format that drop handlers read; key state and
        ' position are 0.
        Return New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
    End Function

    ''' <summary>Waits on the test thread while the UI thread goes on (timers tick).</summary>
    Public Sub Wait(ByVal ms As Integer)
        Thread.Sleep(ms)
    End Sub

    ''' <summary>Waits until the condition, read on the UI thread, holds (15 s at the most).</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(15)
        ' Each check runs on the UI thread through Ui, and the 100 ms sleeps between checks let
        ' its timers run.
        Do Until Ui(condition) Or Date.Now > until
            Thread.Sleep(100)
        Loop
        Return Ui(condition)
    End Function

    ''' <summary>A WAV file of the given seconds of a tone, made here.</summary>
    Public Function MakeWav(ByVal name As String, ByVal seconds As Double) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath, name)
        ' Mono 16-bit PCM at 8000 samples a second: 4 seconds gives n = 32000 samples, 64000 data
        ' bytes and a RIFF size of 36 + 64000 = 64036.
        Dim rate As Integer = 8000, n As Integer = CInt(rate * seconds)
        Using w As New BinaryWriter(File.Create(path))
            w.Write("RIFF".ToCharArray) : w.Write(36 + n * 2) : w.Write("WAVEfmt ".ToCharArray)
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate * 2) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write("data".ToCharArray) : w.Write(n * 2)
            For i As Integer = 0 To n - 1
                ' Sin(i / 8) repeats every 2π·8 ≈ 50 samples, about 159 Hz at this rate; an
                ' amplitude of 8000 stays inside a Short.
                w.Write(CShort(Math.Sin(i / 8.0) * 8000))
            Next
        End Using
        Return path
    End Function

    ''' <summary>An uncompressed AVI video of 32x24 frames at 10 a second, made here.</summary>
    Public Function MakeAvi(ByVal name As String, ByVal frames As Integer) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath, name)
        ' 3 bytes per pixel: 32 × 24 × 3 = 2304 bytes per frame.
        Dim size As Integer = 32 * 24 * 3
        Using w As New BinaryWriter(File.Create(path))
            Dim tag = Sub(t As String) w.Write(t.ToCharArray)
            ' The RIFF size adds 4 for AVI, 8 + 192 for the hdrl list, 12 for the movi list head,
            ' 8 + size per frame, 8 for the idx1 head and 16 per index entry.
            tag("RIFF") : w.Write(4 + 8 + 192 + 12 + frames * (8 + size) + 8 + frames * 16) : tag("AVI ")
            ' 192 = 4 for hdrl + (8 + 56) for avih + (8 + 116) for the strl list, and 116 = 4 + (8
            ' + 56) + (8 + 40).
            tag("LIST") : w.Write(192) : tag("hdrl")
            tag("avih") : w.Write(56)
            For Each v As Integer In {100000, size * 10, 0, &H10, frames, 0, 1, size, 32, 24, 0, 0, 0, 0}
                w.Write(v)
            Next
            tag("LIST") : w.Write(116) : tag("strl")
            tag("strh") : w.Write(56) : tag("vids") : tag("DIB ")
            For Each v As Integer In {0, 0, 0, 1, 10, 0, frames, size, -1, 0, 0, 24 * 65536 + 32}
                w.Write(v)
            Next
            tag("strf") : w.Write(40)
            For Each v As Integer In {40, 32, 24, 65536 * 24 + 1, 0, size, 0, 0, 0, 0}
                w.Write(v)
            Next
            tag("LIST") : w.Write(4 + frames * (8 + size)) : tag("movi")
            For i As Integer = 0 To frames - 1
                tag("00db") : w.Write(size)
                For p As Integer = 0 To size - 1
                    ' In frame i every third byte is 200 and the others are i × 8 mod 256, so the
                    ' frames differ from each other; frame 32 repeats frame 0.
                    w.Write(CByte(If(p Mod 3 = 2, 200, i * 8 Mod 256)))
                Next
            Next
            tag("idx1") : w.Write(frames * 16)
            For i As Integer = 0 To frames - 1
                ' Offsets count from the movi tag: frame i's chunk starts 4 + i × (8 + 2304) bytes
                ' in.
                tag("00db") : w.Write(&H10) : w.Write(4 + i * (8 + size)) : w.Write(size)
            Next
        End Using
        Return path
    End Function

    ''' <summary>A PNG picture of the given size, made here.</summary>
    Public Function MakePng(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath, name)
        Using b As New Bitmap(width, height)
            b.SetPixel(0, 0, Color.Red)
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function
End Module
