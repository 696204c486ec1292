Imports System.Reflection

''' <summary>
''' Drives the program's own forms as a user does: default instances come from the program's
''' My.Forms, and Private handlers are reached by reflection. Every form left open is disposed
''' after each test, so the next test starts from new default instances.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Protected Shared ReadOnly ChartPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "sample-chart.txt")

    Protected Shared Function DefaultForm(Of T As Form)() As T
        Dim myProject = GetType(ST.FrmMain).Assembly.GetType("ST.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    Protected Shared Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Protected Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls(name), T)
    End Function

    ''' <summary>
    ''' Shows FrmMain and loads the sample chart, as Load File does once its dialog has named it.
    ''' </summary>
    Protected Shared Function LoadChart(Optional path As String = Nothing) As ST.FrmMain
        Dim main = DefaultForm(Of ST.FrmMain)()
        main.Show()
        Ctl(Of TextBox)(main, "TextBox1").Text = If(path, ChartPath)
        CallPrivate(main, "LoadDataFromFile")
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' The rows of a grid's table, each row's values joined with "|".
    ''' </summary>
    Protected Shared Function Rows(grid As DataGridView) As String()
        Return CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>
    ''' Runs show, which opens a modal window, and answers that window from a timer on this thread.
    ''' </summary>
    Protected Shared Sub AnswerModal(show As Action, answer As Action(Of Form))
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal)
                                       If f IsNot Nothing Then
                                           timer.Stop()
                                           answer(f)
                                       End If
                                   End Sub
            timer.Start()
            show()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub
End Class
