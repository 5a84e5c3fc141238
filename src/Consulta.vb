' A Windows Forms screen for looking up people and their subjects. It opens one MySQL connection
' on load and reads every person once into `tabla`. Typing in `txtNombres` filters that in-memory
' table into `lvSeleccion` and the array `arregloPersonas`. Typing in `txtPaterno` then narrows
' only that array. The two buttons take the chosen person's id and query that person's current
' groups into `lvMaterias` or past records into `LvHistorial`, reusing the shared connection.
Imports MySql.Data.MySqlClient
Public Class Consulta
    ''' <summary>
    ''' Shared by every query on the form; it is opened once in the Load handler and never closed
    ''' here.
    ''' </summary>
    Dim conexion As New MySqlConnection
    ''' <summary>
    ''' Holds all persons loaded once at startup; name searches scan this table instead of querying
    ''' the database again.
    ''' </summary>
    Dim tabla As New DataTable
    Dim tablaSeleccion As New DataTable
    Dim tablaHistorial As New DataTable

    Private Sub Consulta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Connection setup and the initial person load run only while the connection is still
        ' closed.
        If conexion.State = ConnectionState.Closed Then
            Try
                conexion.ConnectionString = "SERVER=localhost; USERID=root; PASSWORD=your_password; DATABASE=escuela_db;"
                conexion.Open()
                cargaPersonas()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Sub cargaPersonas()
        '1. Establecer la instrucción 
        Dim instruccion As String = "select  id,nombres,paterno,materno from personas order by nombres"
        '2.crea un adaptador de datos  
        Dim da As New MySqlDataAdapter

        '3.crea el objeto command
        Dim command As New MySqlCommand

        With command
            .CommandText = instruccion
            .Connection = conexion
        End With
        da.SelectCommand = command
        ' Fill appends to `tabla` without clearing it, so this method relies on being called once,
        ' from Load.
        da.Fill(tabla)
        For i As Integer = 0 To tabla.Rows.Count - 1
            With lvPersonas
                .Items.Add(tabla.Rows(i)("id"))
                With .Items(.Items.Count - 1).SubItems
                    .Add(tabla.Rows(i)("nombres"))
                    .Add(tabla.Rows(i)("paterno"))
                    .Add(tabla.Rows(i)("materno"))
                End With
            End With
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lvPersonas.SelectedItems.Count > 0 Then
            txtPaterno.Text = lvPersonas.SelectedItems(0).Text
        Else
            MessageBox.Show("Debe seleccionar un elemento")
        End If

    End Sub

    Private Sub lvPersonas_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvPersonas.MouseClick
        ' Copies the clicked row's second column (`nombres`) into `txtPaterno`, which in turn
        ' fires `txtPaterno_TextChanged`.
        txtPaterno.Text = lvPersonas.SelectedItems(0).SubItems(1).Text
    End Sub

    ''' <summary>
    ''' Holds the last name-search matches and always ends with one empty slot, which is why readers
    ''' stop at `Length - 2`.
    ''' </summary>
    Dim arregloPersonas(1) As Personas

    Private Sub txtNombres_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombres.TextChanged
        Dim dato As String = txtNombres.Text.Trim.ToUpper
        ' Filtering starts at three characters after trimming, so "AN" does nothing and "ANA"
        ' searches.
        If dato.Length > 2 Then
            cargaListNombresSeleccion(dato)
        End If

    End Sub

    Sub cargaListNombresSeleccion(ByVal dato As String)
        lvSeleccion.Items.Clear()
        ' Resets to a single empty slot; if nothing matches, element 0 stays Nothing, and
        ' `txtPaterno_TextChanged` treats that as "no name typed yet".
        ReDim arregloPersonas(0)
        For i As Integer = 0 To tabla.Rows.Count - 1
            Dim name As String = tabla.Rows(i)("nombres")
            ' A local declared inside a loop without an initializer keeps its value between
            ' iterations, so `idx` counts matches across the whole scan.
            Dim idx As Integer
            ' Substring match on the uppercased input; IndexOf is case-sensitive, so stored names
            ' match only where their case agrees with the uppercase text.
            If name.IndexOf(dato) >= 0 Then 'si encuentra coincidencia 
                arregloPersonas(idx) = New Personas(tabla.Rows(i)("id"), tabla.Rows(i)("nombres"), tabla.Rows(i)("paterno"), tabla.Rows(i)("materno"))
                idx += 1
                ' Grows the array to `idx + 1` elements, keeping the trailing empty slot; for
                ' example, after 3 matches the length is 4, with slot 3 Nothing.
                ReDim Preserve arregloPersonas(idx)

                With lvSeleccion
                    .Items.Add(tabla.Rows(i)("id"))
                    With .Items(.Items.Count - 1).SubItems
                        .Add(name)
                        .Add(tabla.Rows(i)("paterno"))
                        .Add(tabla.Rows(i)("materno"))
                    End With
                End With
            End If

        Next

    End Sub

    Private Sub txtPaterno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaterno.TextChanged
        ' With no name matches, a first typed character is rejected. Clearing the box re-fires
        ' this handler with an empty text, which only moves focus back.
        If arregloPersonas(0) Is Nothing Then
            If txtPaterno.Text.Trim.Length = 1 Then
                MessageBox.Show("Primero teclee un nombre")
                txtPaterno.Text = ""
            End If

            txtNombres.Focus()
            Exit Sub
        End If
        Dim dato As String = txtPaterno.Text.Trim.ToUpper
        ' Filters only the people already matched by name, not the full table. For example, with 3
        ' matches it checks indexes 0 to 2.
        lvSeleccion.Items.Clear()
        For i As Integer = 0 To arregloPersonas.Length - 2
            If arregloPersonas(i).paterno.IndexOf(dato) >= 0 Then
                'buscando paterno 
                With lvSeleccion
                    .Items.Add(arregloPersonas(i).id)
                    With .Items(.Items.Count - 1).SubItems
                        .Add(arregloPersonas(i).nombres)
                        .Add(arregloPersonas(i).paterno)
                        .Add(arregloPersonas(i).materno)
                    End With
                End With
            End If

        Next

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' One selected row wins. With no selection, a list holding exactly one row is used as-is.
        ' Any other count shows the message.
        If lvSeleccion.SelectedItems.Count = 1 Then
            ' The id text is converted implicitly to the Integer parameter of `cargaDatos`.
            cargaDatos(lvSeleccion.SelectedItems(0).SubItems(0).Text)

        ElseIf lvSeleccion.Items.Count <> 1 Then
            MessageBox.Show("Debe seleccionar solo una persona")
        Else
            cargaDatos(lvSeleccion.Items(0).SubItems(0).Text)
        End If
    End Sub

    ''' <summary>
    ''' Joins person → student → group enrollment → group key → subject. It lists one row per
    ''' current group with its `departamental` value.
    ''' </summary>
    Sub cargaDatos(ByVal idPersona As Integer)
        '       1. establecer la instrucción 
        Dim instruccio As String = "select alumnos.id,materias.nombre,clavegrupos.grupo,grupos.departamental from personas inner join alumnos on personas.id=alumnos.idpersona inner join grupos on alumnos.id=grupos.idalumno inner join clavegrupos on clavegrupos.id=grupos.idgrupo inner join materias on materias.id=clavegrupos.idmateria where idpersona=@idPersona"

        '2.Crear un adaptador de datos
        Dim da As New MySqlDataAdapter

        '       3.crea el objeto command
        Dim comand As New MySqlCommand

        'asocio el comand con la conexion y la instruccion 
        With comand
            '           le asigno el texto de la instruccion
            .CommandText = instruccio
            .Connection = conexion
            ' The id is passed as a query parameter rather than concatenated into the SQL text.
            .Parameters.AddWithValue("@idPersona", idPersona)
        End With
        ' Clearing first keeps rows from a previously selected person from piling up, because Fill
        ' appends.
        tablaSeleccion.Clear()
        lvMaterias.Items.Clear()
        da.SelectCommand = comand
        da.Fill(tablaSeleccion)
        For i As Integer = 0 To tablaSeleccion.Rows.Count - 1
            With lvMaterias
                .Items.Add(tablaSeleccion.Rows(i)("id"))
                With .Items(.Items.Count - 1).SubItems
                    .Add(tablaSeleccion.Rows(i)("nombre"))
                    .Add(tablaSeleccion.Rows(i)("grupo"))
                    .Add(tablaSeleccion.Rows(i)("departamental"))

                End With
            End With
        Next

    End Sub

    Private Sub lvMaterias_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvMaterias.SelectedIndexChanged

    End Sub

    Private Sub btnHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistorial.Click
        ' Uses the same selection rule as `Button1_Click_1`.
        If lvSeleccion.SelectedItems.Count = 1 Then
            cargaHistorial(lvSeleccion.SelectedItems(0).SubItems(0).Text)

        ElseIf lvSeleccion.Items.Count <> 1 Then
            MessageBox.Show("Debe seleccionar solo una persona")
        Else
            cargaHistorial(lvSeleccion.Items(0).SubItems(0).Text)
        End If

    End Sub

    ''' <summary>
    ''' Like `cargaDatos`, but it reads `historial`, joining subject and group key directly from
    ''' each history row. The id stays a String here.
    ''' </summary>
    Sub cargaHistorial(ByVal idPersona As String)
        '1. establecer la instrucción 

        Dim instruccio As String = "select alumnos.id,materias.nombre,clavegrupos.grupo,historial.departamental from personas inner join alumnos on personas.id=alumnos.idpersona inner join historial on alumnos.id=historial.idalumno inner join materias on materias.id=historial.idmateria inner join clavegrupos on clavegrupos.id=historial.idgrupo where idpersona=@idPersona"

        '2.Crear un adaptador de datos
        Dim da As New MySqlDataAdapter

        '3.crea el objeto command
        Dim comand As New MySqlCommand

        'asocio el comand con la conexion y la instruccion 
        With comand
            'le asigno el texto de la instruccion
            .CommandText = instruccio
            .Connection = conexion
            .Parameters.AddWithValue("@idPersona", idPersona)
        End With
        ' Emptied before each fill for the same reason as `tablaSeleccion`.
        tablaHistorial.Clear()
        LvHistorial.Items.Clear()
        da.SelectCommand = comand
        da.Fill(tablaHistorial)
        For i As Integer = 0 To tablaHistorial.Rows.Count - 1
            With LvHistorial
                .Items.Add(tablaHistorial.Rows(i)("id"))
                With .Items(.Items.Count - 1).SubItems
                    .Add(tablaHistorial.Rows(i)("nombre"))
                    .Add(tablaHistorial.Rows(i)("grupo"))
                    .Add(tablaHistorial.Rows(i)("departamental"))

                End With
            End With
        Next
    End Sub

End Class
