''' <summary>Today's date for the screens that are not ClsMain subclasses (reached through Imports modEntities).</summary>
Public Module Fechas
    Public ReadOnly Property FechaHoy As Date
        Get
            Return ClsMain.FechaHoy
        End Get
    End Property
End Module
