''' <summary>
''' Answers, in order, the modal boxes and file dialogs that a job opens, from a Windows Forms
''' timer that ticks inside their modal loop. An answer is the text of the button to press; for a
''' file dialog it is the path to type into its File name box before pressing its Open or Save
''' button. A box that comes when no answer is left is cancelled and counted.
''' </summary>
Friend Class DialogAnswers
    Implements IDisposable

    Private ReadOnly pending As Queue(Of String)
    Private WithEvents ticker As New Timer With {.Interval = 50}
    Private unexpected As Integer

    Private Sub New(ByVal answers() As String)
        pending = New Queue(Of String)(answers)
        ticker.Start()
    End Sub

    ''' <summary>
    ''' Runs the job while answering its dialogs. It pumps messages until each answer is used or 10 s
    ''' pass, since under Mono a job's posted work, such as a form's Shown event, may come after it
    ''' returns. Returns how many answers went unused plus how many boxes came unasked, so 0 when
    ''' the job opened just the dialogs expected.
    ''' </summary>
    Public Shared Function Run(ByVal job As Action, ByVal ParamArray answers() As String) As Integer
        Using dialogs As New DialogAnswers(answers)
            job()
            Dim deadline As Date = Now.AddSeconds(10)
            Do
                Application.DoEvents()
            Loop While dialogs.pending.Count > 0 And Now < deadline
            Return dialogs.pending.Count + dialogs.unexpected
        End Using
    End Function

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each box As Form In Application.OpenForms
            If Not box.Modal Then Continue For
            If pending.Count = 0 Then
                unexpected += 1
                box.Close()
                Return
            End If
            Dim answer As String = pending.Dequeue()
            Dim fileName As ComboBox = Nothing
            For Each c As Control In box.Controls
                If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then fileName = c
            Next
            For Each c As Control In box.Controls
                If fileName IsNot Nothing AndAlso TypeOf c Is Button AndAlso (c.Text = "Open" Or c.Text = "Save") Then
                    fileName.Text = answer
                    CType(c, Button).PerformClick()
                ElseIf fileName Is Nothing AndAlso TypeOf c Is Button AndAlso c.Text = answer Then
                    CType(c, Button).PerformClick()
                End If
            Next
            Return
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
