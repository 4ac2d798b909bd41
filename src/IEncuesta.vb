''' <summary>
''' Implementers accept a modEntities.encuesta through CargarEncuesta and return a Boolean.
''' </summary>
Public Interface IEncuesta
    Function CargarEncuesta(encuesta As modEntities.encuesta) As Boolean
End Interface
