''' <summary>A from/to date choice: the last month up to today unless the user picks other days.</summary>
Public Class UcFechaAmigable
    Inherits UserControl

    ''' <summary>
    ''' On 31 March, AddMonths(-1) gives the last day of February, because the day is clamped to the
    ''' month's length.
    ''' </summary>
    Public ReadOnly dtpDesde As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(0, 8), .Width = 95}
    Public ReadOnly dtpHasta As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(100, 8), .Width = 95}

    Public Sub New()
        dtpDesde.Value = Date.Today.AddMonths(-1)
        dtpHasta.Value = Date.Today
        Controls.AddRange({dtpDesde, dtpHasta})
    End Sub

    Public Property FechaDesde As Date
        Get
            ' Date drops any time of day the picker holds, so a value set with a time reads back
            ' at midnight.
            Return dtpDesde.Value.Date
        End Get
        Set(value As Date)
            dtpDesde.Value = value
        End Set
    End Property

    Public Property FechaHasta As Date
        Get
            Return dtpHasta.Value.Date
        End Get
        Set(value As Date)
            dtpHasta.Value = value
        End Set
    End Property
End Class
