' What the test classes share: the program's connection settings, SQL on the test database (values
' as parameters @0, @1, ...), the cleanup of a test country's rows, and the running of the program's
' forms: a handler invoked as its event invokes it, every MsgBox answered Yes with its text kept,
' and the dialogs that open meanwhile worked as a user works them.
Module Comun
    Const Servidor As String = "127.0.0.1,1433"
    Const Todo As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ' The program's connection as the start sets it; Clave is the SQL login's password.
    Sub Conecta(Optional ByVal Clave As String = "alerta")
        CapaDatos.Conexion.Datos_Conexion("alerta", Clave, Servidor, "AlertaTemprana", 1)
    End Sub

    Private Function Comando(ByVal Texto As String, ByVal Valores() As Object) As SqlCommand
        Dim Cmd As New SqlCommand(Texto, New SqlConnection("Data Source=" & Servidor & ";Initial Catalog=AlertaTemprana;User ID=alerta;Password=alerta"))
        For I = 0 To Valores.Length - 1
            Cmd.Parameters.AddWithValue("@" & I, Valores(I))
        Next
        Cmd.Connection.Open()
        Return Cmd
    End Function

    Sub Sql(ByVal Sentencia As String, ByVal ParamArray Valores() As Object)
        Using Cmd = Comando(Sentencia, Valores), Cn = Cmd.Connection
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Rows of a query, each as its columns joined by "/".
    Function Filas(ByVal Consulta As String, ByVal ParamArray Valores() As Object) As List(Of String)
        Dim Lista As New List(Of String)
        Using Cmd = Comando(Consulta, Valores), Cn = Cmd.Connection, Dr = Cmd.ExecuteReader()
            While Dr.Read()
                Lista.Add(String.Join("/", Enumerable.Range(0, Dr.FieldCount).Select(Function(I) Convert.ToString(Dr(I), Globalization.CultureInfo.InvariantCulture))))
            End While
        End Using
        Return Lista
    End Function

    ' The tables whose rows hang from a row of another by its id.
    Private ReadOnly Detalles As New Dictionary(Of String, String()) From {
        {"Evaluacion", {"Detalle_Evaluacion_Cuenta", "Detalle_Evaluacion_Variable", "Detalle_Evaluacion_VarTemp", "Detalle_Evaluacion_Indicador"}},
        {"Cubo", {"Detalle_Cubo"}}, {"MetasMonitoreo", {"Detalle_MetasMonitoreo"}}, {"MetasIndicador", {"Detalle_MetasIndicador"}},
        {"Informe_Dinamico", {"Detalle_Informe_Dinamico"}}}

    ' Deletes the rows of country Pais from Tablas in order, the rows that hang from each first.
    Sub Limpia(ByVal Pais As Integer, ByVal ParamArray Tablas() As String)
        For Each Tabla In Tablas
            For Each Detalle In If(Detalles.ContainsKey(Tabla), Detalles(Tabla), {})
                Sql("DELETE FROM " & Detalle & " WHERE Id_" & Tabla & " IN (SELECT Id_" & Tabla & " FROM " & Tabla & " WHERE Id_Pais = @0)", Pais)
            Next
            Sql("DELETE FROM " & Tabla & " WHERE Id_Pais = @0", Pais)
        Next
    End Sub

    ' An evaluation of institution Inst at Fecha (yyyy-mm-dd) with account A100 at Cuenta and, when
    ' given, indicator I1 at Indicador with its light green ("Bueno", 4); returns its id.
    Function Evaluacion(ByVal Pais As Integer, ByVal Plantilla As Integer, ByVal Inst As Integer, ByVal Usuario As Integer, ByVal Fecha As String,
                        ByVal Cuenta As Double, Optional ByVal Indicador As Double? = Nothing, Optional ByVal VistoBueno As Integer = 0) As Long
        Sql("INSERT INTO Evaluacion (Id_Pais, Id_Plantilla, Id_Institucion, Id_Usuario, Fecha_Contable, VistoBueno) VALUES (@0, @1, @2, @3, @4, @5)",
            Pais, Plantilla, Inst, Usuario, Fecha, VistoBueno)
        Dim Id = CLng(Filas("SELECT MAX(Id_Evaluacion) FROM Evaluacion WHERE Id_Pais = @0", Pais).Single())
        Sql("INSERT INTO Detalle_Evaluacion_Cuenta (Id_Evaluacion, Id_Cuenta, Valor) VALUES (@0, 'A100', @1)", Id, Cuenta)
        If Indicador.HasValue Then
            Sql("INSERT INTO Detalle_Evaluacion_Indicador (Id_Evaluacion, Id_Indicador, Valor, TextoSemaforo, EstadoSemaforo) VALUES (@0, 'I1', @1, 'Bueno', 4)", Id, Indicador.Value)
        End If
        Return Id
    End Function

    ' The default instances (My.Forms) that the program's own code reaches by the form's name.
    ReadOnly Property Formas As AlertaTemprana.My.MyProject.MyForms
        Get
            Return AlertaTemprana.My.MyProject.Forms
        End Get
    End Property

    ' Runs a handler of the form, with Remitente (the form if not given) and Argumento as its
    ' sender and event data, as Haz runs an action.
    Function Pulsa(ByVal Formulario As Object, ByVal Handler As String, Optional ByVal Argumento As Object = Nothing,
                   Optional ByVal Dialogos As Action(Of Form)() = Nothing, Optional ByVal Remitente As Object = Nothing) As List(Of String)
        Dim Metodo = Formulario.GetType().GetMethod(Handler, Todo)
        Return Haz(Sub() Metodo.Invoke(Formulario, If(Metodo.GetParameters().Length = 0, Nothing, {If(Remitente, Formulario), If(Argumento, EventArgs.Empty)})),
                   If(Dialogos, {}))
    End Function

    ' Runs Accion and returns the texts of the message boxes shown meanwhile, each answered Yes. The
    ' other dialogs that open meanwhile are handed, in order once they are loaded and shown, to
    ' Dialogos, which work them and close them. Runs nested in a dialog share what has been seen;
    ' a hidden form is seen anew when it shows again.
    Private ReadOnly Mensajes As New List(Of String)
    Private ReadOnly Vistos As New HashSet(Of Form)
    Function Haz(ByVal Accion As Action, ByVal ParamArray Dialogos() As Action(Of Form)) As List(Of String)
        Dim Desde = Mensajes.Count
        Vistos.RemoveWhere(Function(x) Not x.Visible)
        Dim Fallo As Exception = Nothing
        Dim Cola As New Queue(Of Action(Of Form))(Dialogos)
        Using Reloj As New Timer With {.Interval = 50}
            AddHandler Reloj.Tick,
                Sub()
                    Vistos.RemoveWhere(Function(x) Not x.Visible)
                    For Each Abierta In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal AndAlso Not Vistos.Contains(x)).ToList()
                        If Abierta.GetType().Name = "MessageBoxForm" Then
                            Vistos.Add(Abierta)
                            Mensajes.Add(CStr(Abierta.GetType().GetField("msgbox_text", Todo).GetValue(Abierta)))
                            Abierta.DialogResult = DialogResult.Yes
                        ElseIf Cola.Count > 0 AndAlso CBool(GetType(Form).GetField("shown_raised", Todo).GetValue(Abierta)) Then
                            Vistos.Add(Abierta)
                            Try
                                Cola.Dequeue()(Abierta)
                            Catch ex As Exception
                                Fallo = ex
                                Abierta.Close()
                            End Try
                        End If
                    Next
                End Sub
            Reloj.Start()
            Accion()
        End Using
        If Fallo IsNot Nothing Then Throw Fallo
        Return Mensajes.GetRange(Desde, Mensajes.Count - Desde)
    End Function

    ' A click on a node of a tree, as the tree hands it to NodeClick and NodeMouseClick.
    Function Clic(ByVal Nodo As TreeNode) As TreeNodeMouseClickEventArgs
        Return New TreeNodeMouseClickEventArgs(Nodo, MouseButtons.Left, 1, 0, 0)
    End Function

    ' The sheet that shows the cells of an MSFlexGrid.
    Function Hoja(ByVal Grilla As Object) As DataGridView
        Return CType(Grilla.GetType().GetProperty("Sheet", Todo).GetValue(Grilla), DataGridView)
    End Function

    ' A click on a cell of an MSFlexGrid, through the grid's own mouse handling.
    Sub Clic(ByVal Grilla As Object, ByVal Fila As Integer, ByVal Columna As Integer)
        Dim Hoja = Comun.Hoja(Grilla)
        Haz(Sub()
                Hoja.GetType().GetMethod("OnCellMouseDown", Todo).Invoke(Hoja, {New DataGridViewCellMouseEventArgs(Columna, Fila, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
                Hoja.GetType().GetMethod("OnCellClick", Todo).Invoke(Hoja, {New DataGridViewCellEventArgs(Columna, Fila)})
            End Sub)
    End Sub

    ' Picks the node of Codigo in FrmSeleccionDatos and accepts it, as a click and Aceptar do.
    Function Elige(ByVal Codigo As String) As Action(Of Form)
        Return Sub(Dialogo)
                   Pulsa(Dialogo, "Arbol_NodeClick", Clic(CType(Dialogo, FrmSeleccionDatos).Arbol.Nodes.Find(Codigo, True)(0)))
                   Pulsa(Dialogo, "BtAceptar_Click")
               End Sub
    End Function
End Module
