''' <summary>
''' Base of the tests: the demo rows are loaded into the test database, the globals are set as the
''' example host sets them, and Open shows the screen as the host does.
''' </summary>
Public MustInherit Class ScreenTest
    Protected Screen As ICUPDTADJ.ICUpdtADJ
    Private mFailure As Exception, mTimers As New List(Of Timer)

    <SetUp> Public Sub LoadDemo()
        ICUPDTADJExample.Program.LoadSettings()
        dsnCompStr = New Npgsql.NpgsqlConnectionStringBuilder(dsnCompStr) With {.Database = "icupdtadj_test"}.ToString
        Assert.AreEqual("", exec_sql(dsnCompType, dsnCompStr, IO.File.ReadAllText(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "demo.sql"))))
    End Sub

    <TearDown> Public Sub CloseAll()
        mTimers.ForEach(Sub(t) t.Dispose())
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Dim failure = mFailure
        mFailure = Nothing
        If failure IsNot Nothing Then Throw New Exception("In a dialog: " & failure.Message, failure)
    End Sub

    Protected Sub Open()
        Screen = New ICUPDTADJ.ICUpdtADJ
        Screen.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs act on the next form that opens (a dialog or a message box), inside its modal loop. A form
    ''' that is still open two seconds after act is closed as a failure, so a broken job cannot hang.
    ''' </summary>
    Protected Sub OnNextForm(ByVal act As Action(Of Form))
        Dim known = Application.OpenForms.Cast(Of Form).ToList()
        Tick(100, Function()
                      Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso Not known.Contains(x))
                      If f Is Nothing Then Return False
                      act(f)
                      Tick(2000, Function()
                                     If f.Visible Then Throw New Exception(f.Text & " stayed open")
                                     Return True
                                 End Function)
                      Return True
                  End Function)
    End Sub

    ''' <summary>Runs act on the next tick of the running message loop, after the keys sent before.</summary>
    Protected Sub After(ByVal act As Action)
        Tick(100, Function()
                      act()
                      Return True
                  End Function)
    End Sub

    ''' <summary>Calls done on a timer until it returns True. A failure closes the newest open form.</summary>
    Private Sub Tick(ByVal mInterval As Integer, ByVal done As Func(Of Boolean))
        Dim t As New Timer With {.Interval = mInterval}
        mTimers.Add(t)
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Try
                                   If Not done() Then t.Start()
                               Catch ex As Exception
                                   mFailure = ex
                                   Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)?.Close()
                               End Try
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Clicks the message box button with that text.</summary>
    Protected Sub Answer(ByVal f As Form, ByVal mText As String)
        f.Controls.OfType(Of Button).First(Function(b) b.Text = mText).PerformClick()
    End Sub

    Protected Function Trannos() As Integer()
        Return Screen.FindGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("tranno").Value)).ToArray()
    End Function

    Protected Function Query(ByVal mSql As String) As Object
        Return getdata(dsnCompType, dsnCompStr, mSql).Rows(0).Item(0)
    End Function
End Class
