''' <summary>
''' Answers the dialogs that a test's own path opens (message boxes, the folder browser): a timer
''' clicks the named button of each one, and their captions are returned in the order they came.
''' </summary>
Public Module Dialogs

    Public Function Answer(ByVal action As Action, Optional ByVal boxes As Integer = 1, Optional ByVal button As String = "OK") As List(Of String)
        Dim captions As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If box.GetType().Namespace = "System.Windows.Forms" AndAlso box.Visible Then
                                       For Each folders As TreeView In box.Controls.OfType(Of TreeView)
                                           folders.SelectedNode = folders.Nodes(0)
                                       Next
                                       captions.Add(box.Text)
                                       Buttons(box).First(Function(b) b.Text = button).PerformClick()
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

    Private Function Buttons(ByVal parent As Control) As IEnumerable(Of Button)
        Return parent.Controls.OfType(Of Button).Concat(parent.Controls.Cast(Of Control).SelectMany(Function(c) Buttons(c)))
    End Function

End Module
