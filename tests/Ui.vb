Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's default form instances (glowna, _okno_, ...) belong to the thread that made
''' them, so every test runs its code on this one thread. Modal windows that the code opens are
''' handed, in order, to the steps queued with Dialog; one with no step is noted and closed.
''' </summary>
Public Module Ui
    Private ReadOnly kolejka As New BlockingCollection(Of Action)
    Private watek As Thread
    Private zegar As System.Windows.Forms.Timer
    Private ReadOnly kroki As New Queue(Of Action(Of Form))
    Private ReadOnly w_obsludze As New HashSet(Of Form)
    Private ReadOnly bledy As New List(Of Exception)
    ''' <summary>Each modal window seen: its Name, and ": " and Label1's text where it has one.</summary>
    Public ReadOnly Okna As New List(Of String)

    Public Sub Run(ByVal code As Action)
        If watek Is Nothing Then
            watek = New Thread(Sub()
                                   zegar = New System.Windows.Forms.Timer With {.Interval = 50}
                                   AddHandler zegar.Tick, AddressOf Tick
                                   zegar.Start()
                                   For Each a As Action In kolejka.GetConsumingEnumerable()
                                       a()
                                   Next
                               End Sub)
            watek.SetApartmentState(ApartmentState.STA)
            watek.IsBackground = True
            watek.Start()
        End If
        Dim gotowe As New ManualResetEventSlim
        kolejka.Add(Sub()
                        Okna.Clear() : bledy.Clear() : kroki.Clear()
                        Try
                            code()
                        Catch ex As Exception
                            bledy.Add(ex)
                        End Try
                        gotowe.Set()
                    End Sub)
        If Not gotowe.Wait(180000) Then Throw New TimeoutException("UI: " & String.Join(" | ", Okna))
        If bledy.Count > 0 Then Throw New Exception("UI: " & String.Join(" | ", Okna), bledy(0))
        Assert.Empty(kroki)
    End Sub

    ''' <summary>The next modal window must be a T; step acts on it and closes it.</summary>
    Public Sub Dialog(Of T As Form)(ByVal krok As Action(Of T))
        kroki.Enqueue(Sub(f) krok(DirectCast(f, T)))
    End Sub

    ''' <summary>Closes the next modal window (OK on a message, the default answer on a question).</summary>
    Public Sub Zamknij()
        kroki.Enqueue(Sub(f) f.Close())
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
        If f Is Nothing OrElse w_obsludze.Contains(f) Then Return
        w_obsludze.Add(f)
        Dim etykieta = f.Controls.Find("Label1", False)
        Okna.Add(f.Name & If(etykieta.Length > 0, ": " & etykieta(0).Text, ""))
        Dim krok As Action(Of Form) = If(kroki.Count > 0, kroki.Dequeue(), Nothing)
        ' Run outside the Tick, so that windows the step opens are seen by later Ticks.
        f.BeginInvoke(New MethodInvoker(Sub()
                                            Try
                                                If krok Is Nothing Then Throw New Exception("no step for " & Okna.Last)
                                                krok(f)
                                            Catch ex As Exception
                                                bledy.Add(ex)
                                                f.Close()
                                            End Try
                                            w_obsludze.Remove(f)
                                        End Sub))
    End Sub

    ''' <summary>Raises KeyDown on a control, as a key press does, and returns the event.</summary>
    Public Function Key(ByVal c As Control, ByVal k As Keys) As KeyEventArgs
        Dim e As New KeyEventArgs(k)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
        Return e
    End Function

    ''' <summary>Hands a key to a control as a WM_KEYDOWN message, so that the control's own key handling runs after KeyDown.</summary>
    Public Sub KeyMessage(ByVal c As Control, ByVal k As Keys)
        GetType(Control).GetMethod("ProcessKeyMessage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {Message.Create(c.Handle, &H100, New IntPtr(k), New IntPtr(1))})
    End Sub

    ''' <summary>Calls an event handler of a form, as its control's event does.</summary>
    Public Sub Handler(ByVal f As Object, ByVal nazwa As String)
        f.GetType().GetMethod(nazwa, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub
End Module
