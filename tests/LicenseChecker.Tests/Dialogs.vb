''' <summary>
''' Answers the message boxes that a test's own path opens: a timer clicks the named button of each
''' one, and the captions are returned in the order the boxes came.
''' </summary>
Public Module Dialogs

    Public Function Answer(ByVal action As Action, Optional ByVal boxes As Integer = 1, Optional ByVal button As String = "OK") As List(Of String)
        Dim captions As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                                       captions.Add(box.Text)
                                       box.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
            Dim limit As Date = Now.AddSeconds(10)
            While captions.Count < boxes AndAlso Now < limit
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        Finally
            t.Dispose()
        End Try
        Return captions
    End Function

End Module
