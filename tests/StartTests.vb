<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Sub Start_OpensForm1_AndCancelEndsTheProgram()
        Dim seen As String = Nothing, cancelClosed As Boolean
        ' Main below runs a blocking message loop, so this tick is the only way to inspect and
        ' close the form from inside it.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               ' TryCast skips the check when the first open form is something
                               ' other than Form1.
                               Dim main = TryCast(Application.OpenForms(0), objectbuilder.Form1)
                               If main IsNot Nothing Then
                                   seen = String.Join("|", main.Text, main.cmbType.Text, main.cmbRequired.Text, main.chkAddValues.Enabled, main.TabPage2.Enabled)
                                   main.btnclose.PerformClick()
                               End If
                               cancelClosed = Application.OpenForms.Count = 0
                               ' If the close button left a form open, it is closed so Main
                               ' returns instead of hanging the test.
                               If Not cancelClosed Then Application.OpenForms(0).Close()
                           End Sub
        t.Start()
        Global.My.MyApplication.Main({})
        Assert.Equal("Custom Content Model Creator|Text|True|True|False", seen)
        Assert.True(cancelClosed)
    End Sub
End Class
