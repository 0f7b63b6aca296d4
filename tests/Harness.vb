Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A test that needs .ci/run's network: the neighbour INICIO_PEER (MAC 00:00:0c:12:34:56) and a static entry.</summary>
Public Class PeerFactAttribute
    Inherits FactAttribute

    Public Sub New()
        If Peer Is Nothing Then Skip = "needs the network namespace that .ci/run makes"
    End Sub
End Class

''' <summary>Starts the form as the program does and uses it as a user does, answering its message boxes.</summary>
Public Module Harness
    Public ReadOnly Peer As String = Environment.GetEnvironmentVariable("INICIO_PEER")
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>A new window, shown: its Load runs the first ARP query. Message boxes shown meanwhile go to boxes.</summary>
    Public Function Start(Optional boxes As List(Of String) = Nothing) As inicio.Inicio
        If Peer IsNot Nothing Then Run("ping", "-c 1 -W 1 " & Peer)
        Dim f As New inicio.Inicio
        Dim shown = Answering(Sub() f.Show())
        If boxes IsNot Nothing Then boxes.AddRange(shown)
        Return f
    End Function

    ''' <summary>The control, ribbon item or other part that the form holds under this name.</summary>
    Public Function C(f As inicio.Inicio, name As String) As Object
        Dim p = GetType(inicio.Inicio).GetProperty(name, Flags)
        Return If(p IsNot Nothing, p.GetValue(f), GetType(inicio.Inicio).GetField(name, Flags).GetValue(f))
    End Function

    ''' <summary>Runs the action; each message box it shows is answered in turn (then with Cancel, or its only button) and its text returned.</summary>
    Public Function Answering(action As Action, ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box In Application.OpenForms.OfType(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso Not answered.Contains(x)).ToList()
                    answered.Add(box)
                    Dim answer = If(texts.Count < answers.Length, answers(texts.Count), DialogResult.Cancel)
                    texts.Add(CStr(box.GetType().GetField("msgbox_text", Flags).GetValue(box)))
                    Dim buttons = CType(box.GetType().GetField("buttons", Flags).GetValue(box), Button()).Where(Function(b) b IsNot Nothing)
                    Dim button = If(buttons.FirstOrDefault(Function(b) b.Text = answer.ToString()), buttons.First())
                    button.PerformClick()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Clicks the header of the ribbon tab.</summary>
    Public Sub ClickTab(f As inicio.Inicio, name As String)
        Dim text As String = C(f, name).Text
        Dim headers = CType(C(f, "ribbon1"), Control).Controls.OfType(Of FlowLayoutPanel).Single().Controls
        headers.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    Public Iterator Function All(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandchild In All(child)
                Yield grandchild
            Next
        Next
    End Function

    ''' <summary>Raises a control's Click as a user's click does.</summary>
    Public Sub ClickOn(control As Control)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Moves the mouse onto a ribbon item's control or menu entry.</summary>
    Public Sub Hover(item As Object)
        Dim view = GetType(RibbonItem).GetField("View", Flags).GetValue(item)
        view.GetType().GetMethod("OnMouseEnter", Flags).Invoke(view, {EventArgs.Empty})
    End Sub

    ''' <summary>The name of the view a user sees: the front one of the visible views in the body.</summary>
    Public Function Shown(f As inicio.Inicio) As String
        Return CType(C(f, "panelMain"), Control).Controls.Cast(Of Control).First(Function(x) x.Visible).Name
    End Function

    Public Function TempFile(name As String) As String
        Return IO.Path.Combine(Environment.GetEnvironmentVariable("TEMP"), name)
    End Function

    ''' <summary>The rows of a grid as the text of their cells joined by "|".</summary>
    Public Function Rows(grid As DataGridView, Optional first As Integer = 0) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Skip(first).Select(Function(x) Convert.ToString(x.Value)))).ToList()
    End Function

    Public Function MegaRows(f As inicio.Inicio) As List(Of String)
        Return Rows(CType(C(f, "Megagrid"), Control).Controls(0), 1).Select(Function(r) r.TrimEnd("|"c)).ToList()
    End Function

    ''' <summary>What a command of this machine prints.</summary>
    Public Function Run(command As String, arguments As String) As String
        Dim p = Process.Start(New ProcessStartInfo(command, arguments) With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function
End Module
