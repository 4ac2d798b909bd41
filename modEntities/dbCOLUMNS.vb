''' <summary>One column of a table, as information_schema describes it.</summary>
Public Class dbCOLUMNS
    Public Property COLUMN_NAME As String
    Public Property DATA_TYPE As String
    Public Property CHARACTER_MAXIMUM_LENGTH As Integer

    ''' <summary>The empty value of a column's type: a row whose baja holds it is active.</summary>
    Public Shared Function getDefaultValue(tipo As Type) As Object
        Return If(tipo.IsValueType, Activator.CreateInstance(tipo), Nothing)
    End Function
End Class
