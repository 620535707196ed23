Imports System.Reflection

''' <summary>
''' Answers, one after the other, the modal dialogs that a test's action opens: a timer ticks in their
''' message loop and hands the newest one, once it is ready, to the next answer. A dialog that no answer is left
''' for, or that an answer left open, is cancelled and noted in Messages, so that a test never hangs on it.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private ReadOnly m_timer As New Timer With {.Interval = 30}
    Private ReadOnly m_answers As New Queue(Of Action(Of Form))
    Private ReadOnly m_seen As New Dictionary(Of Form, DateTime)
    Private ReadOnly m_listed As New Dictionary(Of Form, Boolean)
    ''' <summary>The texts of the message boxes shown, in order; "unanswered: ..." for one cancelled.</summary>
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ByVal ParamArray answers As Action(Of Form)())
        For Each answer In answers
            m_answers.Enqueue(answer)
        Next
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return m_answers.Count
        End Get
    End Property

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim open = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
        Dim dialog = open.LastOrDefault(Function(f) Not m_seen.ContainsKey(f))
        If dialog Is Nothing Then
            ' An answer that left its dialog open (it failed) must not hang the test.
            For Each stale In open.Where(Function(f) DateTime.Now - m_seen(f) > TimeSpan.FromSeconds(5) AndAlso Ready(f))
                Messages.Add("left open: " & stale.Name)
                m_seen(stale) = DateTime.Now
                stale.DialogResult = DialogResult.Cancel
            Next
            Return
        End If
        If Not Ready(dialog) Then Return
        m_seen.Add(dialog, DateTime.Now)
        If m_answers.Count = 0 Then
            Messages.Add("unanswered: " & If(Text(dialog), dialog.Name))
            dialog.DialogResult = DialogResult.Cancel
        Else
            ' Run after this tick, so that the timer ticks again in a dialog that the answer opens.
            Dim answer = m_answers.Dequeue()
            dialog.BeginInvoke(New Action(Sub() answer(dialog)))
        End If
    End Sub

    ''' <summary>
    ''' Whether a dialog may be answered or closed. Mono's file dialog lists its folder on a thread, which queues the
    ''' filling of the list, and that starts a thread that draws the thumbnails of the pictures listed: it holds a lock
    ''' while it waits for this thread to draw one, and closing the dialog waits for that lock, so that the two would
    ''' wait for each other. A file dialog is ready once its list is filled and this thread holds that lock, which it
    ''' keeps, so that no thumbnail is drawn any more.
    ''' </summary>
    Private Function Ready(ByVal f As Form) As Boolean
        If f.GetType().Name <> "DialogForm" OrElse Not TypeOf Field(f, "owner") Is FileDialog Then Return True
        Dim view = Field(Field(f, "owner"), "mwfFileView")
        Dim worker = CType(Field(Field(view, "vfs"), "worker"), Threading.Thread)
        If worker IsNot Nothing AndAlso worker.IsAlive Then Return False
        ' The list is filled by a call that the ended thread queued: a call queued now runs after it.
        If Not m_listed.ContainsKey(f) Then
            m_listed.Add(f, False)
            f.BeginInvoke(New Action(Sub() m_listed(f) = True))
        End If
        If Not m_listed(f) Then Return False
        Dim thumbnails = Field(view, "thumbCreator")
        Return thumbnails Is Nothing OrElse Threading.Monitor.TryEnter(Field(thumbnails, "lockobject"))
    End Function

    Private Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim t = owner.GetType()
        While t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            t = t.BaseType
        End While
        Return t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    ''' <summary>The text of Mono's message box form, or Nothing for another form.</summary>
    Private Shared Function Text(ByVal dialog As Form) As String
        If dialog.GetType().Name <> "MessageBoxForm" Then Return Nothing
        Return CStr(Field(dialog, "msgbox_text"))
    End Function

    ''' <summary>Answers a message box with a button, keeping its text.</summary>
    Public Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f)
                   Messages.Add(Text(f))
                   f.DialogResult = result
               End Sub
    End Function

    ''' <summary>Clicks a button as a mouse does: it takes the focus, which validates the control left, and is clicked only if it got it.</summary>
    Public Shared Sub Click(ByVal button As Button)
        button.Focus()
        If Active(button.FindForm()) Is button Then button.PerformClick()
    End Sub

    ''' <summary>The control of a window that has the focus, in nested containers too.</summary>
    Public Shared Function Active(ByVal window As ContainerControl) As Control
        Dim control As Control = window
        While TypeOf control Is ContainerControl AndAlso CType(control, ContainerControl).ActiveControl IsNot Nothing
            control = CType(control, ContainerControl).ActiveControl
        End While
        Return control
    End Function

    ''' <summary>Types a file name in Mono's open or save file dialog and clicks its Open / Save button.</summary>
    Public Shared Function PickFile(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog = Field(f, "owner")
                   CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = file
                   CType(Field(dialog, "openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class
