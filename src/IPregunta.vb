''' <summary>
''' Implementers accept a modEntities.pregunta through CargarPregunta and return a Boolean.
''' </summary>
Public Interface IPregunta
    Function CargarPregunta(pregunta As modEntities.pregunta) As Boolean
End Interface
