' Provides shared helpers for a charting tool: culture-tolerant number parsing, C1Chart series
' setup, error display, input-format checks on text data and deep copying of objects. The To*
' converters and TwoNumericColumns first swap Definitions.WrongDecSep for Definitions.DecSep
' before converting. PrepareC1Chart is meant to run before series from CreateC1ChartSeries are
' added to the first chart group.
Option Strict Off
#Region "Usings"
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web
Imports System.Windows.Forms
Imports WinRENTETEC.Dialogs
Imports C1.Win.C1Command
Imports C1.Win.C1Chart
Imports C1.Win.C1Chart3D
Imports C1.Win.C1FlexGrid
#End Region

Public Class Util
   ''' <summary>
   ''' Returns 0 for any text the conversion rejects, so 0 cannot be told apart from a failed parse;
   ''' ToDbl and ToShort behave the same way.
   ''' </summary>
   Shared Function ToSng(ByVal pNumber As String) As Single

      Try
         pNumber = pNumber.Replace(Definitions.WrongDecSep, Definitions.DecSep)
         Return CType(pNumber, Single)
      Catch ex As Exception
         Return 0
      End Try
   End Function

   Shared Function ToDbl(ByVal pNumber As String) As Double
      Try
         pNumber = pNumber.Replace(Definitions.WrongDecSep, Definitions.DecSep)
         Return CType(pNumber, Double)
      Catch ex As Exception
         Return 0
      End Try
   End Function

   Shared Function ToShort(ByVal pNumber As String) As Short
      Try
         pNumber = pNumber.Replace(Definitions.WrongDecSep, Definitions.DecSep)
         Return CType(pNumber, Short)
      Catch ex As Exception
         Return 0
      End Try
   End Function

   Shared Sub PrepareC1Chart(ByRef pChart As C1.Win.C1Chart.C1Chart)
      ' Only the first chart group is cleared; series in other groups remain.
      pChart.ChartGroups(0).ChartData.SeriesList.Clear()
      pChart.ChartArea.AxisX.AnnotationRotation = 90
   End Sub

   Shared Function CreateC1ChartSeries(ByRef x() As Double, ByRef y() As Double, ByVal pLabel As String, ByVal pColor As Color, ByVal pShape As SymbolShapeEnum, ByVal pLinePattern As LinePatternEnum) As ChartDataSeries
      Dim series As ChartDataSeries = New ChartDataSeries
      series.Label = pLabel
      ' Line and symbol share pColor, and symbols are drawn at size 1.
      series.LineStyle.Pattern = pLinePattern
      series.LineStyle.Color = pColor
      series.SymbolStyle.Shape = pShape
      series.SymbolStyle.Color = pColor
      series.SymbolStyle.Size = 1
      series.X.CopyDataIn(x)
      series.Y.CopyDataIn(y)
      Return series
   End Function

   Public Shared Sub ShowError(ByVal ex As Exception)
      MessageBox.Show("Unhandeled error" & Trim(ex.StackTrace) & "." & vbCrLf & vbCrLf & "System description: " & ex.Message, Application.ProductName & " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
   End Sub

   Public Shared Function AAVSOFormat(ByRef input As StreamReader) As Boolean

      Try
         ' Reads the reader to its end, so the caller must rewind or reopen the stream before
         ' parsing it.
         Dim astr As String = input.ReadToEnd
         ' Both markers must appear somewhere in the text; their order is not checked.
         If astr.IndexOf("**BEGIN**") >= 0 And astr.IndexOf("**END**") >= 0 Then
            Return True
         Else
            Return False
         End If
      Catch ex As Exception

      End Try
   End Function

   Public Shared Function TwoNumericColumns(ByVal line As String) As Boolean
      Try
         Dim count As Integer
         Dim p As Integer
         Dim pstr As String
         line = Trim(line)
         ' The separator is the first of space, tab or comma found in the line, in that priority,
         ' and only that one is then used to split.
         p = InStr(line, " ")
         If p > 0 Then
            pstr = " "
            GoTo seppstr
         End If
         p = InStr(line, vbTab)
         If p > 0 Then
            pstr = vbTab
         Else
            p = InStr(line, ",")
            If p > 0 Then
               pstr = ","
            End If
         End If
         GoTo seppstr

' Takes the token before the separator, rejects the line if it is not numeric, then drops it and
' searches again. For example, "1.5  2.0" yields "1.5", then "2.0" as the tail, so count reaches
' 2.
InsertpstrToArray:
         Dim newdat As String = Trim(line.Substring(0, p - 1))
         newdat = newdat.Replace(Definitions.WrongDecSep, Definitions.DecSep)
         If Not IsNumeric(newdat) Then Return False
         line = Trim(line.Substring(p, line.Length - p))
         p = InStr(line, pstr)
         count = count + 1
seppstr:
         If p > 0 Then GoTo InsertpstrToArray
         ' The last token has no trailing separator and is counted here; an empty line leaves
         ' count at 0.
         If line.Length > 0 Then
            line = line.Replace(Definitions.WrongDecSep, Definitions.DecSep)
            If Not IsNumeric(line) Then Return False
            count = count + 1
         End If

         If count = 2 Then
            Return True
         Else
            Return False
         End If

      Catch ex As Exception
         ' After the error is shown, the function returns its default value, False.
         ShowError(ex)
      End Try
   End Function

   Public Shared Function ObjectCopy(ByVal obj As Object) As Object
      Dim ms As New MemoryStream

      ' The serialize-and-deserialize round trip produces a deep copy, so every object in the
      ' graph must be serializable.
      Dim sc As New StreamingContext(StreamingContextStates.Clone)
      Dim bf As New BinaryFormatter(Nothing, sc)
      bf.Serialize(ms, obj)
      ' The stream is rewound so that Deserialize reads from the start.
      ms.Seek(0, IO.SeekOrigin.Begin)

      Dim copiedObject As Object = bf.Deserialize(ms)
      ms.Close()
      Return copiedObject

   End Function

End Class
