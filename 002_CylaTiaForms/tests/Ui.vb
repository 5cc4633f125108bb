<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers a modal window for a test: once a form that Match accepts is open, Action runs on it.
''' </summary>
Friend Module Ui

    Sub Answer(ByVal Match As Func(Of Form, Boolean), ByVal Action As Action(Of Form))
        Dim Poll As New Timer With {.Interval = 50}
        AddHandler Poll.Tick, Sub()
                                  For Each Open As Form In Application.OpenForms
                                      If Match(Open) Then
                                          Poll.Stop()
                                          Action(Open)
                                          Exit For
                                      End If
                                  Next
                              End Sub
        Poll.Start()
    End Sub

    Function IsMessageBox(ByVal Open As Form) As Boolean
        Return Open.GetType.Name = "MessageBoxForm"
    End Function

    ''' <summary>
    ''' The text that a message box shows.
    ''' </summary>
    Function MessageText(ByVal Open As Form) As String
        Return CStr(Open.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Open))
    End Function

    ''' <summary>
    ''' Answers the next message box (whose text starts with Starting) with Result; the function
    ''' returned gives what it said.
    ''' </summary>
    Function AnswerMessage(ByVal Result As DialogResult, Optional ByVal Starting As String = "") As Func(Of String)
        Dim Said As String = Nothing
        Answer(Function(Open) IsMessageBox(Open) AndAlso MessageText(Open).StartsWith(Starting),
               Sub(Open)
                   Said = MessageText(Open)
                   Open.DialogResult = Result
               End Sub)
        Return Function() Said
    End Function

    ''' <summary>
    ''' The texts of a list's items.
    ''' </summary>
    Function Texts(ByVal Items As IEnumerable) As String()
        Return Items.Cast(Of Object).Select(Function(Item) CStr(Item)).ToArray
    End Function

    ''' <summary>
    ''' A folder of its own for one test.
    ''' </summary>
    Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

End Module
