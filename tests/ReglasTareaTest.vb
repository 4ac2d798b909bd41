Imports modEntities
Imports modComunicacion
Imports Xunit

''' <summary>The rules the task lists and the greetings rest on.</summary>
Public Class ReglasTareaTest
    Public Sub New()
        Iniciar()
    End Sub

    <Fact>
    Public Sub FiltrosDeEstadoYFechaDeCargarTareas()
        Dim yo = ClsVariablesSesion.Instancia.Usuario.id
        Dim cat = NuevaCategoria(Unico("FILTRO"))
        ' Five tasks in a new category, so that filtering by cat.id only ever sees these;
        ' finVieja's end date is then moved ten days back.
        Dim iniciada = NuevaTarea(yo, cat.id), procesando = NuevaTarea(yo, cat.id, "PROCESANDO"), conflicto = NuevaTarea(yo, cat.id, "CONFLICTO")
        Dim finHoy = NuevaTarea(yo, cat.id, "FINALIZADA"), finVieja = NuevaTarea(yo, cat.id, "FINALIZADA")
        finVieja.fecha_hora_fin = Today.AddDays(-10)
        finVieja.Update(ClsVariablesSesion.Instancia.getConn, Nothing)
        Dim cls As New ClsTarea
        ' The four flags pick INICIADA, PROCESANDO, CONFLICTO and FINALIZADA tasks; the ids come
        ' back sorted so they can be compared as arrays.
        Dim cargar = Function(i As Boolean, p As Boolean, c As Boolean, f As Boolean, desde As Date, hasta As Date)
                         cls.CargarTareas(i, p, c, f, desde, hasta, 0, yo, cat.id)
                         Return cls.lst_Tarea.Select(Function(t) t.id).OrderBy(Function(x) x).ToArray
                     End Function

        Assert.Equal({iniciada.id, conflicto.id}, cargar(True, False, True, False, Nothing, Nothing))
        ' A range a year back still returns the PROCESANDO task, so the dates do not restrict that
        ' state.
        Assert.Equal({procesando.id}, cargar(False, True, False, False, Today.AddYears(-1), Today.AddYears(-1)))
        ' Finished tasks do depend on the range: today to tomorrow holds only finHoy, and going
        ' ten days back adds finVieja.
        Assert.Equal({finHoy.id}, cargar(False, False, False, True, Today, Today.AddDays(1)))
        Assert.Equal({finHoy.id, finVieja.id}, cargar(False, False, False, True, Today.AddDays(-10), Today.AddDays(1)))
        ' With no state chosen the list is empty.
        Assert.Empty(cargar(False, False, False, False, Nothing, Nothing))
        ' vPrefactura is never Nothing, even for tasks that have no prefactura.
        Assert.All(cls.lst_Tarea, Sub(t) Assert.NotNull(t.vPrefactura))

        ' The line id is built from the task id, for example task 4321 gives 999999321. The task
        ' and the prefactura share it, which is how vPrefactura finds this prefactura and, through
        ' a log row with tabla "prefactura" and its registro_id, the change entry.
        Dim pre As New prefactura With {.comunicacion_linea_id = 999999000 + iniciada.id Mod 1000}
        iniciada.comunicacion_linea_id = pre.comunicacion_linea_id
        iniciada.Update(ClsVariablesSesion.Instancia.getConn, Nothing)
        pre.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        Dim cambio As New log With {.tabla = "prefactura", .registro_id = pre.id, .descripcion = "cambio", .fecha_hora = Now}
        cambio.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        cargar(True, False, False, False, Nothing, Nothing)
        Assert.Equal(pre.id, cls.lst_Tarea.Single.vPrefactura.id)
        Assert.Equal("cambio", cls.lst_Tarea.Single.vPrefactura.vLstModificacionesLog.Single.descripcion)
    End Sub

    ''' <summary>The next greeting: this year when the day has not passed yet, next year otherwise, a Sunday moved to Monday.</summary>
    Private Shared Function Esperada(d As Date) As Date
        Return If(d.DayOfWeek = DayOfWeek.Sunday, d.AddDays(1), d)
    End Function

    <Fact>
    Public Sub FechaDeSalutacion()
        Dim hoy = Today
        Dim hace40 = hoy.AddYears(-40)
        Dim cls As New ClsTarea
        Dim cumple = Function(nacimiento As Date, diasAntes As Integer)
                         Dim lst As New List(Of cliente) From {New cliente With {.fecha_nacimiento = nacimiento}}
                         cls.CargarFechaTarea("CUMPLEAÑOS", lst, diasAntes)
                         Return lst(0).fecha_salutacion
                     End Function
        ' A birth date forty years back that falls on today, with no days ahead, yields today.
        Assert.Equal(Esperada(hoy), cumple(hace40, 0))
        ' A birthday that was yesterday has already passed, so the date moves to next year.
        Assert.Equal(Esperada(hoy.AddDays(-1).AddYears(1)), cumple(hace40.AddDays(-1), 0))
        ' With diasAntes 5, a birthday five days ahead yields today, so the date is brought
        ' forward by diasAntes.
        Assert.Equal(Esperada(hoy), cumple(hace40.AddDays(5), 5))
        ' ANIVERSARIOS reads fecha_casamiento, while PROFESIONES reads the fecha_celebracion of
        ' the client's profession through profesion_id, so that profession is inserted first.
        Dim casados As New List(Of cliente) From {New cliente With {.fecha_casamiento = hace40.AddDays(1)}}
        cls.CargarFechaTarea("ANIVERSARIOS", casados, 0)
        Assert.Equal(Esperada(hoy.AddDays(1)), casados(0).fecha_salutacion)

        Dim prof As New profesion With {.descripcion = Unico("PROF"), .fecha_celebracion = hace40.AddDays(2)}
        prof.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        Dim profesional = New List(Of cliente) From {New cliente With {.profesion_id = prof.id}}
        cls.CargarFechaTarea("PROFESIONES", profesional, 0)
        Assert.Equal(Esperada(hoy.AddDays(2)), profesional(0).fecha_salutacion)
    End Sub
End Class
