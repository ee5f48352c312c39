''' <summary>
''' Runs the program's forms for the tests: all of them on one UI thread, started as the program
''' starts (Form1 shown, so its Load runs), from a database made anew from sss1.sql.
''' </summary>
Module TestSupport
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    Friend ReadOnly Property Forms As Global.WindowsApplication1.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs body on the UI thread and rethrows what it throws.</summary>
    Sub OnUi(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Closes every form and shows Form1 again; keepData keeps the saved settings.</summary>
    Sub StartProgram(Optional ByVal keepData As Boolean = False)
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(TestSupport).Assembly.Location)
        Forms.Form1 = Nothing
        Forms.Selection = Nothing
        Forms.Form3 = Nothing
        Forms.Form4 = Nothing
        Forms.Form5 = Nothing
        Forms.Form6 = Nothing
        Forms.Form7 = Nothing
        Forms.F1_Options = Nothing
        Forms.F3_Menu = Nothing
        If Not keepData Then File.Delete("sss1.mdb")
        Forms.Form1.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs action and closes each message box it shows; returns how many it showed.</summary>
    Function AnswerMessageBoxes(ByVal action As Action) As Integer
        Dim shown As Integer = 0
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then
                                           shown += 1
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return shown
    End Function

    ''' <summary>Whether every row of the grid but the new-row line is read-only.</summary>
    Function AllReadOnly(ByVal grid As DataGridView) As Boolean
        Return grid.Rows.Cast(Of DataGridViewRow).All(Function(r) r.IsNewRow OrElse r.ReadOnly)
    End Function

    ''' <summary>The grid's rows, without the new-row line, as text.</summary>
    Function Rows(ByVal grid As DataGridView) As List(Of String())
        Dim result As New List(Of String())
        For Each row As DataGridViewRow In grid.Rows
            If Not row.IsNewRow Then result.Add(row.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray())
        Next
        Return result
    End Function
End Module
