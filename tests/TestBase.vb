Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Sets the decimal separators as frmMain_Load does and makes the files and analyses the tests read.
''' No test opens a modal dialog: forms are shown modeless and driven through their own handlers.
''' </summary>
Public MustInherit Class TestBase

    Protected Sub New()
        Definitions.DecSep = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        Definitions.WrongDecSep = If(Definitions.DecSep = ",", ".", ",")
    End Sub

    Protected Shared Function TempFile(ByVal ParamArray lines() As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllLines(path, lines)
        Return path
    End Function

    ''' <summary>An analysis of a two-column file with the given times and values, as File > New Analysis makes it.</summary>
    Protected Shared Function NewAnalysis(ByVal times() As Double, ByVal values() As Double) As AnalysisContainer
        Dim lines = times.Select(Function(t, i) t.ToString(Globalization.CultureInfo.InvariantCulture) & " " & values(i).ToString(Globalization.CultureInfo.InvariantCulture))
        Dim analysis As New AnalysisContainer With {.Name = "Test", .Observations = New Observations}
        Assert.True(analysis.Observations.ReadFromFile(TempFile(lines.ToArray())))
        Return analysis
    End Function

    ''' <summary>Calls a form's private event handler, as the control's event would.</summary>
    Protected Shared Sub Raise(ByVal form As Object, ByVal handler As String, ByVal e As EventArgs)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {Nothing, e})
    End Sub

End Class
