''' <summary>
''' Runs every test's forms on one thread, as the program runs them on its own, with Base shown
''' once as the program starts it.
''' </summary>
Friend Module Ui

    Private ReadOnly Work As New Collections.Concurrent.BlockingCollection(Of Action)
    Private Owner As Threading.Thread

    Sub Run(ByVal Body As Action)
        SyncLock Work
            If Owner Is Nothing Then
                Owner = New Threading.Thread(Sub()
                                                 For Each Item As Action In Work.GetConsumingEnumerable()
                                                     Item()
                                                 Next
                                             End Sub)
                ' A form touched from another thread then fails, as it can under Mono at any time.
                Control.CheckForIllegalCrossThreadCalls = True
                Owner.IsBackground = True
                Owner.SetApartmentState(Threading.ApartmentState.STA)
                Owner.Start()
            End If
        End SyncLock
        Dim Failure As Exception = Nothing
        Dim Done As New Threading.ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         If fBase Is Nothing Then
                             Dim Main As New Base()
                             Main.Show()
                         End If
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     End Try
                     Done.Set()
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ' Pumps the forms' messages until Condition holds, for five seconds at the most.
    Sub WaitFor(ByVal Condition As Func(Of Boolean), ByVal What As String)
        Dim Until As Date = Now.AddSeconds(5)
        While Not Condition() And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(Condition(), "Waited for " & What)
    End Sub

    ' Presses a toolbar button of Base, as a click does.
    Sub Press(ByVal Button As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fBase.ToolBar1, New Object() {New ToolBarButtonClickEventArgs(Button)})
    End Sub

End Module
