Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers, on the test's own thread, the modal windows that the program opens: records each
''' message box's text and answers it, and types FileName into a file dialog (Nothing cancels it).
''' </summary>
Friend NotInheritable Class ModalAnswers
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public FileName As String
    Public Answer As DialogResult = DialogResult.Yes
    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop that a modal window runs, so the
    ''' answers arrive while ShowDialog or MessageBox.Show is still waiting.
    ''' </summary>
    Private ReadOnly Ticker As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal fileName As String = Nothing)
        Me.FileName = fileName
        AddHandler Ticker.Tick, AddressOf Tick
        Ticker.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' ToList takes a snapshot first, because closing a window changes Application.OpenForms.
        For Each window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
            Dim text As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(window)))
                Dim buttons = CType(window.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(window), MessageBoxButtons)
                ' Yes/No boxes get Answer, and every other button set gets OK.
                window.DialogResult = If(buttons = MessageBoxButtons.YesNo, Answer, DialogResult.OK)
            ElseIf window.AcceptButton IsNot Nothing AndAlso window.GetType().FullName.StartsWith("System.Windows.Forms.") Then
                If FileName Is Nothing Then
                    window.DialogResult = DialogResult.Cancel
                Else
                    ' The file-name box is taken to be the first plain ComboBox in DropDown style;
                    ' subclasses are passed over.
                    Dim nameBox As ComboBox = AllControls(window).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
                    nameBox.Text = FileName
                    window.AcceptButton.PerformClick()
                End If
            End If
        Next
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Once it is disposed, modal windows are no longer answered.
        Ticker.Stop()
        Ticker.Dispose()
    End Sub
End Class
