' Test helpers: one UI thread for the program's forms, reflection access to private members,
' and an answer to the message boxes a call shows (nobody clicks in CI).

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Harness
    Private Host As Form

    ''' <summary>Runs Action on the one thread that owns every form of the program.</summary>
    Sub OnUi(ByVal Action As Action)
        If Host Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim T As New Thread(Sub()
                                    Host = New Form
                                    Dim Handle As IntPtr = Host.Handle
                                    Ready.Set()
                                    Application.Run()
                                End Sub)
            T.IsBackground = True
            T.SetApartmentState(ApartmentState.STA)
            T.Start()
            Ready.WaitOne()
        End If
        Dim Failure As Exception = Nothing
        Host.Invoke(Sub()
                        Try
                            Action()
                        Catch ex As Exception
                            Failure = ex
                        End Try
                    End Sub)
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    Function CallPrivate(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim M As MethodInfo = Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return M.Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Runs Action on the UI thread; each modal window it opens is answered with the button named
    ''' Answer (or closed). Returns the captions of the windows answered.
    ''' </summary>
    Function Answering(ByVal Answer As String, ByVal Action As Action) As List(Of String)
        Dim Seen As New List(Of String)
        OnUi(Sub()
                 Dim Clock As New System.Windows.Forms.Timer With {.Interval = 200}
                 AddHandler Clock.Tick, Sub()
                                            ' Only the top modal window: a message box over a dialog is answered first.
                                            Dim F As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(W) W.Modal AndAlso W.Visible)
                                            If F IsNot Nothing Then
                                                Seen.Add(F.Text)
                                                Dim B As Button = FindButton(F, Answer)
                                                If B IsNot Nothing Then B.PerformClick() Else F.Close()
                                            End If
                                        End Sub
                 Clock.Start()
                 Try
                     Action()
                 Finally
                     Clock.Dispose()
                 End Try
             End Sub)
        Return Seen
    End Function

    Private Function FindButton(ByVal Parent As Control, ByVal Answer As String) As Button
        For Each C As Control In Parent.Controls
            If TypeOf C Is Button AndAlso C.Text.Replace("&", "") = Answer Then Return DirectCast(C, Button)
            Dim Inner As Button = FindButton(C, Answer)
            If Inner IsNot Nothing Then Return Inner
        Next
        Return Nothing
    End Function
End Module
