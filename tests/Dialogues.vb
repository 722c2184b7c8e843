<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows (message boxes, dialogs) that the code under test opens, in order:
''' each answer is a DialogResult, or a function that fills the window and returns one. The text of
''' each window met is kept, a message box's message included.
''' </summary>
Friend Class Dialogues
    Implements IDisposable

    Private ReadOnly m_Reponses As New Queue(Of Object)
    Private ReadOnly m_Vues As New HashSet(Of Form)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}
    Friend ReadOnly Textes As New List(Of String)

    Friend Sub New(ParamArray aReponses() As Object)
        For Each o As Object In aReponses
            m_Reponses.Enqueue(o)
        Next
        For Each f As Form In Application.OpenForms
            m_Vues.Add(f)
        Next
        m_Timer.Start()
    End Sub

    Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        For Each f As Form In Application.OpenForms
            If m_Vues.Contains(f) OrElse Not f.Modal OrElse Not f.Visible Then Continue For
            m_Vues.Add(f)
            Dim oChamp As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Textes.Add(f.Text & If(oChamp Is Nothing, "", ": " & CStr(oChamp.GetValue(f))))
            Dim oReponse As Object = If(m_Reponses.Count > 0, m_Reponses.Dequeue(), DialogResult.Cancel)
            If TypeOf oReponse Is Func(Of Form, DialogResult) Then oReponse = CType(oReponse, Func(Of Form, DialogResult))(f)
            f.DialogResult = CType(oReponse, DialogResult)
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Every window met, its title then its message, on one line each.
    ''' </summary>
    Friend ReadOnly Property Tout As String
        Get
            Return String.Join(vbLf, Textes)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
    End Sub
End Class
