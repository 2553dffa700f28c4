Imports System.Runtime.InteropServices 'TSLib references

''' <summary>
''' Declarations for the native TSAnalysis.dll, which keeps its inputs and results between calls, so
''' the order matters: times, values, parameters, RENTETECRun, getRENTETECResultDimensions, then the getters.
''' Each ByRef Double passes only the address of one Double and no length, so a caller passing the
''' first element of an array must size that array to what the native side reads or writes. VB Long
''' is 64-bit, so the counts and dimensions cross as 64-bit integers.
''' </summary>
Public Class TSLib


    'DLL function descriptions

#Region " DLL Initialization"

    'The first method call needs to be setRENTETECTimes
    '@param times array with time data points


    <DllImport("TSAnalysis.dll", EntryPoint:="setRENTETECTimes", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Sub setRENTETECTimes(ByRef times As Double)
    End Sub

    '@param values array with the value data points
    <DllImport("TSAnalysis.dll", EntryPoint:="setRENTETECValues", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Sub setRENTETECValues(ByRef values As Double)
    End Sub


    '@param lowTime defines the starting time index in the time array
    '@param highTime defines the end time index in the time array
    '@param timeStep describes the distance between each point of time, f.e. 1 would create a t=0, t=1, t=2,...
    '@param lowFreq describes the start frequency. RENTETEC will start its analysis by the provided frequency and 
    'will continue to lowFreq+dFreq, lowFreq+2dFreq, ... until highFreq is reached
    '@param highFreq the maximum frequency
    '@param freqStep frequency stepsize
    '@param constant provide any value for C. C=1/(8*PI^2). If provided 0, C will be calculated automatically
    '@param nbrOfDataPoints the number of data points provided to the ValueArray and the TimeArray
    <DllImport("TSAnalysis.dll", EntryPoint:="setRENTETECParameters", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Sub setRENTETECParameters( _
                        ByVal lowTime As Double, ByVal highTime As Double, _
                        ByVal timeStep As Double, ByVal lowFreq As Double, _
                        ByVal highFreq As Double, ByVal freqStep As Double, _
                        ByVal constant As Double, _
                        ByVal nbrOfDataPoints As Long)
    End Sub

    'if all basic parameters were set (ValueArray,TimeArray,Low/High-Time/Freq), 
    'RENTETECRun will initiate the calculation and store the data
    <DllImport("TSAnalysis.dll", EntryPoint:="RENTETECRun", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function RENTETECRun() As Integer
    End Function


    'this method always has to be called after RENTETECRun and before GetRENTETEC
    <DllImport("TSAnalysis.dll", EntryPoint:="getRENTETECResultDimensions", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Sub getRENTETECResultDimensions( _
                                                    ByRef timeSteps As Long, _
                                                    ByRef freqSteps As Long, _
                                                    ByRef resDimension As Long)
    End Sub

#End Region

#Region " Get Results "
    'gets the result time points
    <DllImport("TSAnalysis.dll", EntryPoint:="getRENTETECResultTimes", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getRENTETECResultTimes(ByRef times As Double) As Integer
    End Function

    'gets the result frequency values
    <DllImport("TSAnalysis.dll", EntryPoint:="getRENTETECResultFreqs", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getRENTETECResultFreqs(ByRef freqs As Double) As Integer
    End Function

    'gets the complete array of computed RENTETEC results
    <DllImport("TSAnalysis.dll", EntryPoint:="getRENTETECValues", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getRENTETECValues(ByRef rentetec As Double) As Integer
    End Function

    'gets the maximum results if the max option was used
    <DllImport("TSAnalysis.dll", EntryPoint:="getMaxTimesResult", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getMaxTimesResult(ByRef times As Double) As Integer
    End Function

    'gets the maximum rentetec value if the max option was used
    <DllImport("TSAnalysis.dll", EntryPoint:="getMaxRENTETECResult", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getMaxRENTETECResult(ByRef rentetec As Double) As Integer
    End Function

    'gets the maximum period result if the max option was used
    <DllImport("TSAnalysis.dll", EntryPoint:="getMaxPeriodResult", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getMaxPeriodResult(ByRef period As Double) As Integer
    End Function

    'gets the maximum rentetec frequency if the max option was used
    <DllImport("TSAnalysis.dll", EntryPoint:="getMaxFrequencyResult", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getMaxFrequencyResult(ByRef freq As Double) As Integer
    End Function

    'gets the maximum amplitude result
    <DllImport("TSAnalysis.dll", EntryPoint:="getMaxAmplitudeResult", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function getMaxAmplitudeResult(ByRef amplitude As Double) As Integer
    End Function

    ''' <summary>
    ''' Takes no arguments and works only on the state the native library kept from the earlier
    ''' calls.
    ''' </summary>
    <DllImport("TSAnalysis.dll", EntryPoint:="cleanUpRENTETEC", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Sub cleanUpRENTETEC()
    End Sub
#End Region

End Class

''' <summary>
''' Shared fields hold one value for the whole process, visible to every form.
''' </summary>
Public Class Definitions
    ''' <summary>
    ''' Both separators stay Nothing until some code assigns them.
    ''' </summary>
    Public Shared DecSep As String
    Public Shared WrongDecSep As String
    ''' <summary>
    ''' A single shared form reference, Nothing until assigned; every reader sees the same instance.
    ''' </summary>
    Public Shared Parameters As frmParameters
End Class
