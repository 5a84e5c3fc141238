Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports Xunit

''' <summary>
''' Drives the Consulta form as the program creates it, on rows of escuela_db that each test puts in
''' and takes out again. Every name holds QXJ, so the rows of a real database don't get in the way.
''' </summary>
Public Class ConsultaTests
    Implements IDisposable

    ''' <summary>
    ''' The deletes clear rows that hold another table's ids before the rows those ids name:
    ''' historial and grupos before alumnos and clavegrupos, alumnos before personas, clavegrupos
    ''' before materias. Running the same text ahead of the inserts also clears rows left by a run
    ''' that stopped early.
    ''' </summary>
    Private Const Borrar As String = "delete from historial where idalumno>=9101 and idalumno<=9102; delete from grupos where idalumno>=9101 and idalumno<=9102; delete from alumnos where id>=9101 and id<=9102; delete from clavegrupos where id>=9301 and id<=9302; delete from materias where id>=9201 and id<=9202; delete from personas where id>=9001 and id<=9003;"
    ''' <summary>
    ''' xUnit builds a new ConsultaTests for each test, so every test gets its own form and freshly
    ''' inserted rows.
    ''' </summary>
    Private form As Form

    Public Sub New()
        ' Person 9001 is alumno 9101, whose current group 9301 is 1A of QXJ MATE with grade 8, and
        ' whose historial row is QXJ FISICA in 2B with 7. Person 9002 (alumno 9102) has the
        ' reverse. Person 9003 has no alumno row.
        Ejecutar(Borrar & "insert into personas values (9001,'QXJ ANA','LOPEZ','PEREZ'),(9002,'ANA QXJ','RUIZ','DIAZ'),(9003,'qxj luis','LOPEZ','RUIZ');" &
                 "insert into alumnos values (9101,9001),(9102,9002);" &
                 "insert into materias values (9201,'QXJ MATE'),(9202,'QXJ FISICA');" &
                 "insert into clavegrupos values (9301,'1A',9201),(9302,'2B',9202);" &
                 "insert into grupos values (9101,9301,8),(9102,9302,9);" &
                 "insert into historial values (9101,9202,9302,7),(9102,9201,9301,10);")
        ' The form the program's start (My.MyApplication.OnCreateMainForm) makes its main form.
        Dim app As Object = Activator.CreateInstance(GetType(Consulta).Assembly.GetType("Zeus.My.MyApplication"))
        ' OnCreateMainForm and MainForm are not public on MyApplication, so both lookups need
        ' NonPublic with Instance.
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        form = app.GetType().GetProperty("MainForm", flags).GetValue(app)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form goes before the rows it may still show are deleted.
        form.Dispose()
        Ejecutar(Borrar)
    End Sub

    Private Sub Ejecutar(ByVal sql As String)
        ' A connection is opened for each call, and Using closes it even when the command throws.
        Using conexion As New MySqlConnection("SERVER=localhost; USERID=root; PASSWORD=your_password; DATABASE=escuela_db;")
            conexion.Open()
            Call New MySqlCommand(sql, conexion).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs the action, closing each message box it shows; returns their texts.</summary>
    Private Function Mensajes(ByVal accion As Action) As List(Of String)
        Dim textos As New List(Of String)
        ' This is the Windows Forms timer, whose Tick runs on the UI thread only while messages
        ' are pumped. A modal message box pumps them, so Tick fires while accion is blocked inside
        ' it.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' The copy is needed because Close removes the box from
                                   ' OpenForms while the loop runs.
                                   For Each caja As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Mono's message box keeps its text in this field.
                                       Dim campo = caja.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       ' Forms without the field, such as the main form, are left
                                       ' open.
                                       If campo IsNot Nothing Then
                                           textos.Add(campo.GetValue(caja))
                                           caja.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        accion()
        ' Disposing stops the timer, so boxes shown after the action are not closed.
        timer.Dispose()
        Return textos
    End Function

    Private Function Control(ByVal nombre As String) As Object
        ' Controls are looked up by name among the form's direct children, and callers cast the
        ' result to the type they expect.
        Return form.Controls(nombre)
    End Function

    Private Function Filas(ByVal lista As String) As String()
        ' Each row becomes its subitem texts joined by "|". The first subitem is the item's own
        ' text, so a person reads "9001|QXJ ANA|LOPEZ|PEREZ".
        Return CType(Control(lista), ListView).Items.Cast(Of ListViewItem) _
            .Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    Private Function Ids(ByVal lista As String) As String()
        ' Only ids beginning with 900 are kept and sorted as strings, so other persons in the
        ' lists do not change the expected arrays.
        Return Filas(lista).Select(Function(fila) fila.Split("|"c)(0)).Where(Function(id) id.StartsWith("900")).OrderBy(Function(id) id).ToArray()
    End Function

    <Fact>
    Public Sub AlAbrirCargaTodasLasPersonas()
        ' Loading on Show must raise no message box.
        Assert.Empty(Mensajes(Sub() form.Show()))
        Assert.Equal("Consulta Materias", form.Text)
        Assert.Contains("9002|ANA QXJ|RUIZ|DIAZ", Filas("lvPersonas"))
        Assert.Equal({"9001", "9002", "9003"}, Ids("lvPersonas"))
    End Sub

    <Fact>
    Public Sub BuscaPorNombreDesdeTresLetrasYEnMayusculas()
        form.Show()
        ' The padded lowercase text still finds 9001 and 9002.
        Control("txtNombres").Text = " qxj "
        Assert.Equal({"9001", "9002"}, Ids("lvSeleccion"))
        Assert.Contains("9001|QXJ ANA|LOPEZ|PEREZ", Filas("lvSeleccion"))
        ' Two letters leave the list of the last search.
        Control("txtNombres").Text = " lu "
        Assert.Equal({"9001", "9002"}, Ids("lvSeleccion"))
        ' "ANA Q" matches only 9002, whose name is "ANA QXJ".
        Control("txtNombres").Text = "ANA Q"
        Assert.Equal({"9002"}, Ids("lvSeleccion"))
    End Sub

    <Fact>
    Public Sub FiltraPorPaternoLoQueHalloLaBusqueda()
        form.Show()
        Control("txtNombres").Text = "QXJ"
        ' Lowercase "ru" keeps RUIZ from the rows the name search found.
        Control("txtPaterno").Text = "ru"
        Assert.Equal({"9002|ANA QXJ|RUIZ|DIAZ"}, Filas("lvSeleccion"))
        Control("txtPaterno").Text = "LOPEZ"
        Assert.Equal({"9001|QXJ ANA|LOPEZ|PEREZ"}, Filas("lvSeleccion"))
        ' A surname that matches nobody empties the list; shortening it widens the filter again.
        Control("txtPaterno").Text = "LOPEZX"
        Assert.Empty(Filas("lvSeleccion"))
        ' Going from "LOPEZX" back to "LOPE" refills the list from the name search without asking
        ' for a name.
        Assert.Empty(Mensajes(Sub() Control("txtPaterno").Text = "LOPE"))
        Assert.Equal({"9001|QXJ ANA|LOPEZ|PEREZ"}, Filas("lvSeleccion"))
    End Sub

    <Fact>
    Public Sub PaternoSinBusquedaPideUnNombre()
        form.Show()
        Assert.Equal({"Primero teclee un nombre"}, Mensajes(Sub() Control("txtPaterno").Text = "L"))
        ' After the message, the surname box is emptied.
        Assert.Equal("", Control("txtPaterno").Text)
        ' A name search that finds nobody counts as no search.
        Control("txtNombres").Text = "QXJ"
        ' "QXJZZ" matches nobody, so the earlier QXJ result no longer counts.
        Control("txtNombres").Text = "QXJZZ"
        Assert.Equal({"Primero teclee un nombre"}, Mensajes(Sub() Control("txtPaterno").Text = "L"))
    End Sub

    <Theory>
    <InlineData("Button1", "lvMaterias", "9101|QXJ MATE|1A|8", "9102|QXJ FISICA|2B|9")>
    <InlineData("btnHistorial", "LvHistorial", "9101|QXJ FISICA|2B|7", "9102|QXJ MATE|1A|10")>
    Public Sub MuestraLosCursosDeUnaSolaPersona(ByVal boton As String, ByVal lista As String, ByVal deAna As String, ByVal deAnaQxj As String)
        form.Show()
        Control("txtNombres").Text = "QXJ"
        Dim seleccion As ListView = Control("lvSeleccion")
        ' Two persons are listed and none is selected here.
        Assert.Equal({"Debe seleccionar solo una persona"}, Mensajes(Sub() Control(boton).PerformClick()))
        seleccion.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "9001").Selected = True
        Control(boton).PerformClick()
        ' For 9001 this gives alumno 9101's course, traced through the inserted rows.
        Assert.Equal({deAna}, Filas(lista))
        ' With one person listed and none selected, that person is used; the rows before are dropped.
        Control("txtNombres").Text = "ANA QXJ"
        Control(boton).PerformClick()
        Assert.Equal({deAnaQxj}, Filas(lista))
    End Sub
End Class
