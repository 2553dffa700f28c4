''' <summary>
''' Lets an analysis file build only the types that a saved analysis holds, so opening a file from
''' elsewhere can't create any other object.
''' </summary>
Public Class AnalysisFileBinder
    Inherits System.Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        For Each lType As Type In New Type() {GetType(AnalysisContainer), GetType(Observations), GetType(Results), GetType(Hashtable), GetType(ArrayList)}
            If lType.FullName = typeName Then Return lType
        Next
        Throw New System.Runtime.Serialization.SerializationException("An analysis file can't hold " & typeName & ".")
    End Function

End Class
