Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports MK_clo_Arc3_REG
Imports ProgMy = MK_clo_Arc3_REG.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppClose)
End Class

''' <summary>
''' Closes the program after the last test.
''' </summary>
Public Class AppClose
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Close()
    End Sub
End Class

''' <summary>
''' Starts the program through its own Main on a UI thread once, and runs test code on that thread,
''' where My.Forms gives the same default instances the program uses.
''' </summary>
Friend Class App

    Private Shared ReadOnly Main As Form = Start()

    Private Shared Function Start() As Form
        Dim Shown As Form = Nothing
        Dim Ready As New ManualResetEvent(False)
        Dim T As New Thread(Sub()
                                AddHandler Application.Idle, Sub()
                                                                 If Shown Is Nothing AndAlso Application.OpenForms.Count > 0 Then
                                                                     Shown = Application.OpenForms(0)
                                                                     Ready.Set()
                                                                 End If
                                                             End Sub
                                ProgMy.MyApplication.Main(New String() {})
                            End Sub)
        UiThread = T
        T.SetApartmentState(ApartmentState.STA)
        T.IsBackground = True
        T.Start()
        Assert.True(Ready.WaitOne(120000), "the main window did not open")
        AtStart = Shown.Invoke(Function() AllControls(Shown).Where(Function(c) c.Name <> "").GroupBy(Function(c) c.Name).ToDictionary(Function(g) g.Key, Function(g) g.First.Text))
        AtStart("Form_cloA") = Shown.Text
        AtStart("Ti") = clo_main_VBA.Ti.ToString
        Return Shown
    End Function

    Private Shared UiThread As Thread

    ''' <summary>
    ''' The texts of the main window's controls, its title (Form_cloA) and the wait (Ti) right after
    ''' the program's start, before any test changed them.
    ''' </summary>
    Public Shared AtStart As Dictionary(Of String, String)

    ''' <summary>
    ''' Closes the main window as the user does, and waits for the program's start to return.
    ''' </summary>
    Public Shared Sub Close()
        Run(Sub() Main.Close())
        UiThread.Join(60000)
    End Sub

    ''' <summary>
    ''' The main window the program's start opened.
    ''' </summary>
    Public Shared ReadOnly Property Shown As Form
        Get
            Return Main
        End Get
    End Property

    Public Shared Sub Run(A As Action)
        Main.Invoke(A)
    End Sub

    ''' <summary>
    ''' The program's default instance of the main window (call on the UI thread).
    ''' </summary>
    Public Shared ReadOnly Property F As Form_cloA
        Get
            Return ProgMy.MyProject.Forms.Form_cloA
        End Get
    End Property

    ''' <summary>
    ''' Resets the window as 新規作成 does, with no wait between drawing steps.
    ''' </summary>
    Public Shared Sub Reset()
        F.New_Setting()
        clo_main_VBA.Ti = 0
    End Sub

    ''' <summary>
    ''' Runs A on the UI thread; each message box or other modal form that opens meanwhile is answered
    ''' with the button of the given result (or closed). Returns the titles of those forms.
    ''' </summary>
    Public Shared Function Answer(A As Action, Optional Result As DialogResult = DialogResult.OK, Optional OnModal As Action(Of Form) = Nothing) As List(Of String)
        Dim Titles As New List(Of String)
        Run(Sub()
                Dim Tm As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Tm.Tick, Sub()
                                        For Each M As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If M.Modal AndAlso M.Visible Then
                                                Titles.Add(M.Text)
                                                If OnModal IsNot Nothing Then
                                                    OnModal(M)
                                                Else
                                                    Dim B = AllControls(M).OfType(Of Button).FirstOrDefault(Function(x) x.DialogResult = Result OrElse x.Text.Replace("&", "") = Result.ToString)
                                                    If B IsNot Nothing Then B.PerformClick() Else M.Close()
                                                End If
                                            End If
                                        Next
                                    End Sub
                Tm.Start()
                Try
                    A()
                Finally
                    Tm.Dispose()
                End Try
            End Sub)
        Return Titles
    End Function

    ''' <summary>
    ''' Answers a file dialog with the given path in its file name box and its Save or Open button;
    ''' any other modal form is closed.
    ''' </summary>
    Public Shared Function FileDialogWith(Path As String) As Action(Of Form)
        Return Sub(M)
                   Dim Box = AllControls(M).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   Dim Ok = AllControls(M).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Save" OrElse b.Text = "Open")
                   If Box Is Nothing OrElse Ok Is Nothing Then
                       M.Close()
                   Else
                       Box.Text = Path
                       Ok.PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' The user opens the control's context menu (the message a right-click or the menu key sends).
    ''' </summary>
    Public Shared Sub RightClick(C As Control)
        Dim M = Message.Create(C.Handle, &H7B, C.Handle, New IntPtr(-1))
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, {M})
    End Sub


    ''' <summary>
    ''' Runs A on the UI thread, answering message boxes as Answer does, and returns the lines the
    ''' AutoCAD stand-in wrote meanwhile.
    ''' </summary>
    Public Shared Function Drawn(A As Action, Optional ByRef Titles As List(Of String) = Nothing, Optional Result As DialogResult = DialogResult.OK) As List(Of String)
        Dim Old = Console.Out
        Dim W As New StringWriter
        Console.SetOut(W)
        Try
            Titles = Answer(A, Result)
        Finally
            Console.SetOut(Old)
        End Try
        Return W.ToString.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).ToList
    End Function

End Class

''' <summary>
''' Finds controls, and reads the lines the AutoCAD stand-in writes: "KIND layer=NAME (x,y[,z]) ... radius=r height=h text=...".
''' </summary>
Module Cad

    Function AllControls(C As Control) As IEnumerable(Of Control)
        Return C.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Function Kind(Lines As List(Of String), K As String) As List(Of String)
        Return Lines.Where(Function(l) l.StartsWith(K & " ")).ToList
    End Function

    Function Pts(Line As String) As List(Of Double())
        Return Regex.Matches(Line, "\(([^)]*)\)").Cast(Of Match).Select(Function(m) m.Groups(1).Value.Split(","c).Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray).ToList
    End Function

    Function Layer(Line As String) As String
        Return Regex.Match(Line, "layer=(\S*)").Groups(1).Value
    End Function

    Function Value(Line As String, Name As String) As Double
        Return Double.Parse(Regex.Match(Line, " " & Name & "=(\S*)").Groups(1).Value, CultureInfo.InvariantCulture)
    End Function

    Function Text(Line As String) As String
        Return Line.Substring(Line.IndexOf(" text=") + 6)
    End Function

    Sub Near(X As Double, Y As Double, P As Double(), Optional Tol As Double = 0.001)
        Assert.True(Math.Abs(P(0) - X) <= Tol AndAlso Math.Abs(P(1) - Y) <= Tol, String.Format("expected ({0}, {1}), got ({2}, {3})", X, Y, P(0), P(1)))
    End Sub

    Function Dist(P As Double(), Q As Double()) As Double
        Return Math.Sqrt((P(0) - Q(0)) ^ 2 + (P(1) - Q(1)) ^ 2)
    End Function

End Module
