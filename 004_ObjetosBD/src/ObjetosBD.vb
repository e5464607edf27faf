Option Explicit On
Imports System
''' <summary>
''' A lookup row pairing an Integer key with its text. As in every class in this namespace, setters
''' store the value without validation, and an unset Descripcion reads Nothing.
''' </summary>
Public Class Tipo_CuentaOBD
    '
    '=====================================================
    '
    Private OId_TipoCuenta As Integer
    ''' <summary>
    ''' Descripcion is a .NET String, which is immutable. Once stored, it cannot change through the
    ''' caller's own variable, and only another assignment to Descripcion replaces it.
    ''' </summary>
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_TipoCuenta() As Integer
        Get
            ' Returns the backing field as it is. Integer fields start at 0, so a new instance
            ' reports key 0, and a 0 read back does not show whether the key was ever assigned.
            Return OId_TipoCuenta
        End Get
        Set(ByVal value As Integer)
            ' The Integer arrives ByVal and is copied into the field, so later changes to the
            ' caller's variable leave the stored key untouched.
            OId_TipoCuenta = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            ' Hands back the reference last stored, with no copy or trimming, so two reads with no
            ' set between them return the same text.
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ' Nothing is accepted like any other text and puts the property back to its starting
            ' state, where the getter returns Nothing again.
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' The text property here is spelled Descripción, with an accent, unlike the Descripcion of the
''' other lookup classes. Code that binds to or reflects on the property name must use this exact
''' spelling.
''' </summary>
Public Class Tipo_EvaluacionOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Evaluacion As Integer
    ''' <summary>
    ''' The backing field has the same accented spelling. VB allows such letters in identifiers, so
    ''' both compile as written, and renaming the property leaves the field name as it is.
    ''' </summary>
    Private ODescripción As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Evaluacion() As Integer
        Get
            ' The key name puts an underscore between every word, Id_Tipo_Evaluacion, while
            ' Tipo_CuentaOBD uses Id_TipoCuenta. Mapping code that builds names from a pattern has
            ' to follow each class on its own.
            Return OId_Tipo_Evaluacion
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is stored, negatives such as -1 included. The setter does no lookup
            ' against existing evaluation types.
            OId_Tipo_Evaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripción() As String
        Get
            ' A late-bound access by the unaccented name Descripcion does not reach this getter.
            ' The two names differ in a letter, not only in case, so VB's case-insensitivity does
            ' not bridge them.
            Return ODescripción
        End Get
        Set(ByVal value As String)
            ' Stores the given reference directly. The class raises no change notification, so a
            ' bound view shows new text only when it reads the property again.
            ODescripción = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A lookup row with an Integer key. It is stored independently of the Id_Tipo_Institucion copy
''' held in UsuarioOBD.
''' </summary>
Public Class Tipo_InstitucionOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Institucion As Integer
    ''' <summary>
    ''' This text is also separate from UsuarioOBD.Descripcion_Institucion and
    ''' Descripcion_TipoInstitucion. Setting any one of them leaves the others as they were.
    ''' </summary>
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Institucion() As Integer
        Get
            ' A plain read with no side effects, so it can be called any number of times and in
            ' any order relative to Descripcion.
            Return OId_Tipo_Institucion
        End Get
        Set(ByVal value As Integer)
            ' The type matches UsuarioOBD.Id_Tipo_Institucion, so a value copies between the two
            ' with no conversion. UsuarioOBD.Id_Institucion is a Long and a different field.
            OId_Tipo_Institucion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' Same shape as Tipo_CuentaOBD: an Integer key paired with a text, both stored and returned with
''' no checks. UsuarioOBD has an Integer Marcador field of its own, and neither class ties that
''' value to this key.
''' </summary>
Public Class Tipo_MarcadorOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Marcador As Integer
    ''' <summary>
    ''' Kept in a private field, so code outside the class reaches it only through the Descripcion
    ''' property.
    ''' </summary>
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Marcador() As Integer
        Get
            Return OId_Tipo_Marcador
        End Get
        Set(ByVal value As Integer)
            ' Reassigning the key does not clear or change Descripcion. A caller that reuses one
            ' instance for another row must set both properties, or the old text stays paired with
            ' the new key.
            OId_Tipo_Marcador = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            ' The text is returned exactly as stored. A caller that shows it in a list sees
            ' Nothing for a row whose description was never assigned.
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' An Integer-keyed lookup row with no validation. No other class here has an Id_Tipo_Mensaje
''' field, so this key is not copied into any of them.
''' </summary>
Public Class Tipo_MensajeOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Mensaje As Integer
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Mensaje() As Integer
        Get
            ' Returns the key with no lookup or caching. The result is the value last assigned, or
            ' 0 if none was.
            Return OId_Tipo_Mensaje
        End Get
        Set(ByVal value As Integer)
            OId_Tipo_Mensaje = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ' As in the other lookup rows, changing the text leaves Id_Tipo_Mensaje as it was.
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A lookup row with an Integer key, matching the Integer Id_Tipo_Plantilla in UsuarioOBD.
''' </summary>
Public Class Tipo_PlantillaOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Plantilla As Integer
    ''' <summary>
    ''' UsuarioOBD holds two template ids, Id_Tipo_Plantilla and Id_Plantilla, but no template
    ''' description. The text for a template type is kept only in this class.
    ''' </summary>
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Plantilla() As Integer
        Get
            Return OId_Tipo_Plantilla
        End Get
        Set(ByVal value As Integer)
            ' The value fits unchanged into UsuarioOBD.Id_Tipo_Plantilla because both are
            ' Integers. Nothing here confirms that a user's value refers to an existing row of
            ' this type.
            OId_Tipo_Plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ' Stores whatever reference is given, with no length limit beyond what a .NET String
            ' allows.
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' An Integer-keyed lookup row. None of the VarPromedio classes here has an Id_Tipo_Promedio field,
''' so this key is not stored next to any average.
''' </summary>
Public Class Tipo_PromedioOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Promedio As Integer
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Promedio() As Integer
        Get
            Return OId_Tipo_Promedio
        End Get
        Set(ByVal value As Integer)
            ' Zero and negative values are stored like any other. A caller that reads 0 as "none"
            ' must apply that meaning itself.
            OId_Tipo_Promedio = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ' Replaces the previous text outright. No history of earlier descriptions is kept.
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A lookup row with an Integer key. UsuarioOBD keeps its own Id_Tipo_Usuario and
''' Descripcion_TipoUsuario, which are not linked to this object.
''' </summary>
Public Class Tipo_UsuarioOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Usuario As Integer
    ''' <summary>
    ''' UsuarioOBD.Descripcion_TipoUsuario is a second, separate copy of a user-type text. Either
    ''' one can hold text the other does not.
    ''' </summary>
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Usuario() As Integer
        Get
            ' Returns an Integer, the same type as UsuarioOBD.Id_Tipo_Usuario, so the two can be
            ' compared directly.
            Return OId_Tipo_Usuario
        End Get
        Set(ByVal value As Integer)
            ' The new key replaces the old one with no check for duplicates. Two instances may
            ' carry the same Id_Tipo_Usuario and different texts.
            OId_Tipo_Usuario = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' Unlike the other lookup types, this key is a Long. VariableOBD.Id_Tipo_Variable is an Integer,
''' so a value above Integer.MaxValue (2,147,483,647) cannot be converted into it.
''' </summary>
Public Class Tipo_VariableOBD
    '
    '=====================================================
    '
    Private OId_Tipo_Variable As Long
    ''' <summary>
    ''' Only the key type sets this row apart from the other lookup rows; Descripcion is still a
    ''' String.
    ''' </summary>
    Private ODescripcion As String
    '
    '=====================================================
    '
    Public Property Id_Tipo_Variable() As Long
        Get
            ' Returns a Long. Comparing it with an Integer such as VariableOBD.Id_Tipo_Variable
            ' widens the Integer, so 5 and 5L test equal with no explicit conversion. Only the
            ' narrowing direction can fail.
            Return OId_Tipo_Variable
        End Get
        Set(ByVal value As Long)
            ' Any Long from -9,223,372,036,854,775,808 to 9,223,372,036,854,775,807 is kept. A
            ' stored 3,000,000,000 reads back intact here, while CInt applied to it raises an
            ' OverflowException.
            OId_Tipo_Variable = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A user record combining login data, permission flags and display texts. Every field is filled by
''' the caller, and the class derives and checks nothing.
''' </summary>
Public Class UsuarioOBD
    '
    '=====================================================
    '
    Private OId_Usuario As Long
    '
    Private OLogin As String
    ''' <summary>
    ''' Passwd is stored and returned exactly as assigned, with no transformation, so its form is
    ''' whatever the caller supplied.
    ''' </summary>
    Private OPasswd As String
    ''' <summary>
    ''' An Integer, the same type as Tipo_UsuarioOBD.Id_Tipo_Usuario, so values from the lookup row
    ''' copy in with no conversion.
    ''' </summary>
    Private OId_Tipo_Usuario As Integer
    ''' <summary>
    ''' Long, while Id_Federacion, Id_Cooperativa and Id_Sucursal below are Integers.
    ''' </summary>
    Private OId_Institucion As Long
    ''' <summary>
    ''' Id_Pais is an Integer in every class here except VarPeriodo_AnteriorOBD, which keeps it as a
    ''' Long.
    ''' </summary>
    Private OId_Pais As Integer
    ''' <summary>
    ''' Nombre, Telefono and Email are free text. None is checked for format or length, so a
    ''' telephone number or mail address of any shape is kept.
    ''' </summary>
    Private ONombre As String
    Private OTelefono As String
    Private OEmail As String
    ''' <summary>
    ''' Id_Tipo_Plantilla and Id_Plantilla are two separate Integers. Changing one changes neither
    ''' the other nor Id_Plantilla_Multiple.
    ''' </summary>
    Private OId_Tipo_Plantilla As Integer
    Private OId_Plantilla As Integer
    ''' <summary>
    ''' Held as text, unlike the Integer Id_Plantilla above. This class stores it as given and does
    ''' not split or parse it.
    ''' </summary>
    Private OId_Plantilla_Multiple As String
    ''' <summary>
    ''' Estado and the permission fields that follow are Integers rather than Booleans. No range is
    ''' enforced, so any Integer is kept as given, and a flag that was never set reads 0.
    ''' </summary>
    Private OEstado As Integer
    ''' <summary>
    ''' VistoBueno and QuitarVistoBueno are separate fields. Setting one does not clear or update
    ''' the other, so any rule that links them is left to callers.
    ''' </summary>
    Private OVistoBueno As Integer
    Private ORestriccion As Integer
    ''' <summary>
    ''' CambioPassword is held apart from Passwd, so assigning a new Passwd does not reset this
    ''' value.
    ''' </summary>
    Private OCambioPassword As Integer
    ''' <summary>
    ''' Bloqueo and Desbloquear are also independent Integers. Both can hold nonzero values at the
    ''' same time, and this class does not reconcile them.
    ''' </summary>
    Private OBloqueo As Integer
    Private ODesbloquear As Integer
    Private OQuitarVistoBueno As Integer
    ''' <summary>
    ''' EliminarEvaluacion, ModificarEvaluacion and CrearEvaluacion are three separate fields.
    ''' Assigning one changes neither of the others.
    ''' </summary>
    Private OEliminarEvaluacion As Integer
    Private OModificarEvaluacion As Integer
    Private OCrearEvaluacion As Integer
    ''' <summary>
    ''' Consolidacion and Marcador are plain Integers with no tie to any lookup class; Marcador
    ''' holds no Tipo_MarcadorOBD object.
    ''' </summary>
    Private OConsolidacion As Integer
    Private OMarcador As Integer
    Private OInformeRanking As Integer
    ''' <summary>
    ''' The two IngresoMetas fields are independent of each other and of ExpectativasFinancieras.
    ''' Each one reads back only what was assigned to it.
    ''' </summary>
    Private OIngresoMetasEstadosFinancieros As Integer
    Private OIngresoMetasIndicadores As Integer
    ''' <summary>
    ''' VisualizarAdministracion is not derived from Id_Tipo_Usuario. This class turns no user type
    ''' into permission values.
    ''' </summary>
    Private OVisualizarAdministracion As Integer
    Private OExpectativasFinancieras As Integer

    ''' <summary>
    ''' These descriptive texts are stored separately from the ids they describe. Changing Id_Pais,
    ''' Id_Tipo_Usuario or Id_Tipo_Institucion leaves them unchanged, so the caller must keep the
    ''' two in step.
    ''' </summary>
    Private ODescripcion_Pais As String
    ''' <summary>
    ''' Kept as a String. Nothing in this class turns it into a separator or a culture setting.
    ''' </summary>
    Private OPuntodecimal As String
    ''' <summary>
    ''' Descripcion_Usuario is separate from Nombre and from Descripcion_TipoUsuario. All three are
    ''' plain text, and none is derived from the others.
    ''' </summary>
    Private ODescripcion_Usuario As String
    ''' <summary>
    ''' The institution-type id is kept apart from the Long Id_Institucion, so changing the
    ''' institution leaves its type id as it was.
    ''' </summary>
    Private OId_Tipo_Institucion As Integer
    Private ODescripcion_Institucion As String
    ''' <summary>
    ''' Hora and Fecha are plain strings, and no date or time parsing happens here. Their format is
    ''' whatever the caller stored, and an unset one reads Nothing.
    ''' </summary>
    Private OHora As String
    Private OFecha As String

    ''' <summary>
    ''' These two texts are separate fields from Descripcion_Usuario and Descripcion_Institucion, so
    ''' one user can carry different text in each pair.
    ''' </summary>
    Private ODescripcion_TipoUsuario As String
    Private ODescripcion_TipoInstitucion As String

    ''' <summary>
    ''' These Integer ids are independent of Id_Institucion. Nothing here checks that they belong to
    ''' it.
    ''' </summary>
    Private OId_Federacion As Integer
    Private OId_Cooperativa As Integer
    Private OId_Sucursal As Integer
    '
    '=====================================================
    '
    Public Property Id_Usuario() As Long
        Get
            ' Returns a Long. Narrowing it into the Integer Variables_ExtrasOBD.Id_Usuario works
            ' up to 2,147,483,647, and CInt applied to 2,147,483,648 raises an OverflowException.
            Return OId_Usuario
        End Get
        Set(ByVal value As Long)
            OId_Usuario = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Login() As String
        Get
            Return OLogin
        End Get
        Set(ByVal value As String)
            ' Login keeps its exact case and spacing. "Admin" and "admin" are two different stored
            ' values, and how they are compared is left to the caller.
            OLogin = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Passwd() As String
        Get
            Return OPasswd
        End Get
        Set(ByVal value As String)
            OPasswd = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Tipo_Usuario() As Integer
        Get
            Return OId_Tipo_Usuario
        End Get
        Set(ByVal value As Integer)
            ' No lookup happens on assignment, so Descripcion_TipoUsuario keeps its previous text
            ' until it is set separately.
            OId_Tipo_Usuario = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Institucion() As Long
        Get
            Return OId_Institucion
        End Get
        Set(ByVal value As Long)
            ' Accepts any Long. Comparing it with the Integer ids such as Id_Federacion widens
            ' them, so that direction needs no conversion.
            OId_Institucion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            ' Changing Id_Pais leaves Puntodecimal as it was as well. Both come from the caller,
            ' and neither is derived from the other.
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Nombre() As String
        Get
            Return ONombre
        End Get
        Set(ByVal value As String)
            ' Stored without trimming, so leading or trailing spaces stay part of Nombre.
            ONombre = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Telefono() As String
        Get
            Return OTelefono
        End Get
        Set(ByVal value As String)
            OTelefono = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Email() As String
        Get
            Return OEmail
        End Get
        Set(ByVal value As String)
            OEmail = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Tipo_Plantilla() As Integer
        Get
            Return OId_Tipo_Plantilla
        End Get
        Set(ByVal value As Integer)
            OId_Tipo_Plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Plantilla() As Integer
        Get
            Return OId_Plantilla
        End Get
        Set(ByVal value As Integer)
            ' Assigning Id_Plantilla leaves Id_Plantilla_Multiple at its previous text, and
            ' setting the text leaves this Integer as it was.
            OId_Plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Plantilla_Multiple() As String
        Get
            Return OId_Plantilla_Multiple
        End Get
        Set(ByVal value As String)
            OId_Plantilla_Multiple = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Estado() As Integer
        Get
            Return OEstado
        End Get
        Set(ByVal value As Integer)
            ' A value such as 2 or -1 passes through unchanged. Any meaning attached to particular
            ' numbers lives outside this class.
            OEstado = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property VistoBueno() As Integer
        Get
            Return OVistoBueno
        End Get
        Set(ByVal value As Integer)
            ' Assigning 0 here does not touch QuitarVistoBueno, which keeps whatever value it
            ' already had.
            OVistoBueno = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Restriccion() As Integer
        Get
            Return ORestriccion
        End Get
        Set(ByVal value As Integer)
            ORestriccion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property CambioPassword() As Integer
        Get
            Return OCambioPassword
        End Get
        Set(ByVal value As Integer)
            OCambioPassword = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Bloqueo() As Integer
        Get
            Return OBloqueo
        End Get
        Set(ByVal value As Integer)
            ' Setting Bloqueo does not reset Desbloquear. A caller that wants them to agree must
            ' assign both.
            OBloqueo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Desbloquear() As Integer
        Get
            Return ODesbloquear
        End Get
        Set(ByVal value As Integer)
            ODesbloquear = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property QuitarVistoBueno() As Integer
        Get
            Return OQuitarVistoBueno
        End Get
        Set(ByVal value As Integer)
            OQuitarVistoBueno = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property EliminarEvaluacion() As Integer
        Get
            Return OEliminarEvaluacion
        End Get
        Set(ByVal value As Integer)
            OEliminarEvaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property ModificarEvaluacion() As Integer
        Get
            Return OModificarEvaluacion
        End Get
        Set(ByVal value As Integer)
            OModificarEvaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion_Pais() As String
        Get
            Return ODescripcion_Pais
        End Get
        Set(ByVal value As String)
            ODescripcion_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Puntodecimal() As String
        Get
            Return OPuntodecimal
        End Get
        Set(ByVal value As String)
            ' Any length of text is accepted, so a value longer than one character is stored and
            ' returned whole.
            OPuntodecimal = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion_Usuario() As String
        Get
            Return ODescripcion_Usuario
        End Get
        Set(ByVal value As String)
            ODescripcion_Usuario = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Tipo_Institucion() As Integer
        Get
            Return OId_Tipo_Institucion
        End Get
        Set(ByVal value As Integer)
            ' Id_Tipo_Institucion is not derived from Id_Institucion. Assigning a new institution
            ' id does not update this value.
            OId_Tipo_Institucion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion_Institucion() As String
        Get
            Return ODescripcion_Institucion
        End Get
        Set(ByVal value As String)
            ' Descripcion_Institucion and Descripcion_TipoInstitucion are set through separate
            ' properties, so assigning one leaves the other unchanged.
            ODescripcion_Institucion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Hora() As String
        Get
            Return OHora
        End Get
        Set(ByVal value As String)
            OHora = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Fecha() As String
        Get
            Return OFecha
        End Get
        Set(ByVal value As String)
            OFecha = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion_TipoUsuario() As String
        Get
            Return ODescripcion_TipoUsuario
        End Get
        Set(ByVal value As String)
            ODescripcion_TipoUsuario = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion_TipoInstitucion() As String
        Get
            Return ODescripcion_TipoInstitucion
        End Get
        Set(ByVal value As String)
            ODescripcion_TipoInstitucion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Federacion() As Integer
        Get
            Return OId_Federacion
        End Get
        Set(ByVal value As Integer)
            ' Any Integer, 0 included, is stored. An Id_Federacion that was never set and one
            ' assigned 0 read the same.
            OId_Federacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Cooperativa() As Integer
        Get
            Return OId_Cooperativa
        End Get
        Set(ByVal value As Integer)
            ' Id_Cooperativa here is a different field from VariableOBD.Id_Tipo_Cooperativa, and
            ' the two are not linked.
            OId_Cooperativa = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Sucursal() As Integer
        Get
            Return OId_Sucursal
        End Get
        Set(ByVal value As Integer)
            OId_Sucursal = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property CrearEvaluacion() As Integer
        Get
            Return OCrearEvaluacion
        End Get
        Set(ByVal value As Integer)
            ' This property is declared apart from EliminarEvaluacion and ModificarEvaluacion, but
            ' it reads and writes only its own field, just as they do.
            OCrearEvaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Consolidacion() As Integer
        Get
            Return OConsolidacion
        End Get
        Set(ByVal value As Integer)
            OConsolidacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Marcador() As Integer
        Get
            Return OMarcador
        End Get
        Set(ByVal value As Integer)
            ' Marcador is a plain Integer. It is not a Tipo_MarcadorOBD and carries no
            ' description.
            OMarcador = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property IngresoMetasEstadosFinancieros() As Integer
        Get
            Return OIngresoMetasEstadosFinancieros
        End Get
        Set(ByVal value As Integer)
            ' Stores the value with no range check. Values such as 1 and 5 are both kept exactly.
            OIngresoMetasEstadosFinancieros = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property IngresoMetasIndicadores() As Integer
        Get
            Return OIngresoMetasIndicadores
        End Get
        Set(ByVal value As Integer)
            OIngresoMetasIndicadores = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property VisualizarAdministracion() As Integer
        Get
            Return OVisualizarAdministracion
        End Get
        Set(ByVal value As Integer)
            OVisualizarAdministracion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property ExpectativasFinancieras() As Integer
        Get
            Return OExpectativasFinancieras
        End Get
        Set(ByVal value As Integer)
            OExpectativasFinancieras = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' An accumulated variable taken from accounts. The key is a String, and Periodo, Mes, Id_plantilla
''' and Id_Pais are separate fields. The class neither combines them into a key nor checks that Mes
''' is a valid month.
''' </summary>
Public Class VarAcumulado_CuentaOBD
    '
    '=====================================================
    '
    Private OId_VarAcumulado_Cuenta As String
    ''' <summary>
    ''' The text is separate from the String key, so changing the key leaves Descripcion as it was.
    ''' </summary>
    Private ODescripcion            As String
    ''' <summary>
    ''' Id_Origen is also a String, kept as given. It is not compared with Id_VarAcumulado_Cuenta or
    ''' with any account id here.
    ''' </summary>
    Private OId_Origen              As String
    ''' <summary>
    ''' Periodo is an Integer, so ordering by it is numeric and 10 sorts after 9. A text comparison
    ''' would put "10" before "9".
    ''' </summary>
    Private OPeriodo                As Integer
    ''' <summary>
    ''' An Integer rather than a Boolean. Any value is kept, and an unset one reads 0.
    ''' </summary>
    Private OIncluir_Evaluacion     As Integer
    Private OMes                    As Integer
    ''' <summary>
    ''' The lower-case p in Id_plantilla does not matter to VB, but reflection lookups such as
    ''' Type.GetProperty are case-sensitive by default. They need this exact casing, which differs
    ''' from Id_Plantilla in VariableOBD and VarTempOBD.
    ''' </summary>
    Private OId_plantilla           As Integer
    ''' <summary>
    ''' An Integer here, unlike the Long Id_Pais of VarPeriodo_AnteriorOBD.
    ''' </summary>
    Private OId_Pais                As Integer
    '
    '=====================================================

    '
    '=====================================================
    '
    Public Property Id_VarAcumulado_Cuenta() As String
        Get
            ' The key is a String, so "A1" and "a1" are different values under an ordinal
            ' comparison. This class does no case normalisation.
            Return OId_VarAcumulado_Cuenta
        End Get
        Set(ByVal value As String)
            ' Nothing is accepted as a key and stored like any other value, which leaves the row
            ' without an id.
            OId_VarAcumulado_Cuenta = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Origen() As String
        Get
            Return OId_Origen
        End Get
        Set(ByVal value As String)
            OId_Origen = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodo() As Integer
        Get
            Return OPeriodo
        End Get
        Set(ByVal value As Integer)
            ' Periodo and Mes are assigned through separate properties, so updating one leaves the
            ' other at its previous value.
            OPeriodo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Incluir_Evaluacion() As Integer
        Get
            Return OIncluir_Evaluacion
        End Get
        Set(ByVal value As Integer)
            OIncluir_Evaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            OMes = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_plantilla() As Integer
        Get
            Return OId_plantilla
        End Get
        Set(ByVal value As Integer)
            ' VB treats Id_Plantilla and Id_plantilla as the same identifier, so source code that
            ' reads this property compiles with either casing.
            OId_plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' Same fields and types as VarAcumulado_CuentaOBD, keyed by a variable id instead of an account
''' id.
''' </summary>
Public Class VarAcumulado_VariableOBD
    '
    '=====================================================
    '
    Private OId_VarAcumulado_Variable As String
    ''' <summary>
    ''' As in VarAcumulado_CuentaOBD, the text and the String key change independently.
    ''' </summary>
    Private ODescripcion As String
    ''' <summary>
    ''' Id_Origen is a String here too. Matching it against another class's String key needs no
    ''' conversion, while matching it against an Integer id would.
    ''' </summary>
    Private OId_Origen As String
    Private OPeriodo As Integer
    ''' <summary>
    ''' An Integer flag. Any value is kept, and an unset one reads 0.
    ''' </summary>
    Private OIncluir_Evaluacion As Integer
    Private OMes As Integer
    ''' <summary>
    ''' This class uses the same lower-case p as VarAcumulado_CuentaOBD, so one reflection lookup by
    ''' the name Id_plantilla works on both.
    ''' </summary>
    Private OId_plantilla As Integer
    Private OId_Pais As Integer
    '
    '=====================================================
    '
    Public Property Id_VarAcumulado_Variable() As String
        Get
            ' The String key is held only in this field. An instance of this class and one of
            ' VarAcumulado_CuentaOBD can carry the same key text, and nothing here keeps them
            ' apart.
            Return OId_VarAcumulado_Variable
        End Get
        Set(ByVal value As String)
            OId_VarAcumulado_Variable = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Origen() As String
        Get
            Return OId_Origen
        End Get
        Set(ByVal value As String)
            OId_Origen = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodo() As Integer
        Get
            Return OPeriodo
        End Get
        Set(ByVal value As Integer)
            OPeriodo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Incluir_Evaluacion() As Integer
        Get
            Return OIncluir_Evaluacion
        End Get
        Set(ByVal value As Integer)
            ' Incluir_Evaluacion is stored as given. A value such as 2 is kept, not folded to 1.
            OIncluir_Evaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            OMes = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_plantilla() As Integer
        Get
            Return OId_plantilla
        End Get
        Set(ByVal value As Integer)
            OId_plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' Same fields and types as VarAcumulado_CuentaOBD, keyed by a temporary-variable id.
''' </summary>
Public Class VarAcumulado_VarTempOBD
    '
    '=====================================================
    '
    Private OId_VarAcumulado_VarTemp As String
    ''' <summary>
    ''' Descripcion is stored on its own and is not taken from any VarTempOBD with the same key.
    ''' </summary>
    Private ODescripcion             As String
    Private OId_Origen               As String
    Private OPeriodo                 As Integer
    ''' <summary>
    ''' An Integer flag. Any value is kept, and an unset one reads 0.
    ''' </summary>
    Private OIncluir_Evaluacion      As Integer
    Private OMes                     As Integer
    ''' <summary>
    ''' The same lower-case Id_plantilla as the other accumulated classes, while VarTempOBD itself
    ''' uses Id_Plantilla with a capital P.
    ''' </summary>
    Private OId_plantilla            As Integer
    Private OId_Pais                 As Integer
    '
    '=====================================================
    '
    Public Property Id_VarAcumulado_VarTemp() As String
        Get
            ' This key and VarTempOBD.Id_VarTemp are both Strings, so comparing them needs no
            ' conversion. Nothing here requires them to match.
            Return OId_VarAcumulado_VarTemp
        End Get
        Set(ByVal value As String)
            OId_VarAcumulado_VarTemp = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Origen() As String
        Get
            Return OId_Origen
        End Get
        Set(ByVal value As String)
            OId_Origen = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodo() As Integer
        Get
            Return OPeriodo
        End Get
        Set(ByVal value As Integer)
            OPeriodo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Incluir_Evaluacion() As Integer
        Get
            Return OIncluir_Evaluacion
        End Get
        Set(ByVal value As Integer)
            OIncluir_Evaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is kept. A Mes of 0 or 13 reads back exactly as assigned.
            OMes = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_plantilla() As Integer
        Get
            Return OId_plantilla
        End Get
        Set(ByVal value As Integer)
            OId_plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A global variable scoped by Id_plantilla and Id_Pais. It carries a description but no value of
''' its own.
''' </summary>
Public Class Variable_GlobalOBD
    ''' <summary>
    ''' The String key is the only identifier. Id_plantilla and Id_Pais are scope fields and are not
    ''' combined into any key here.
    ''' </summary>
    Private OId_Variable_Global As String
    Private ODescripcion        As String
    ''' <summary>
    ''' Also lower-case p, matching the accumulated and average classes rather than VariableOBD.
    ''' </summary>
    Private OId_plantilla       As Integer
    Private OId_Pais            As Integer
    '
    '=====================================================
    '
    Public Property Id_Variable_Global() As String
        Get
            Return OId_Variable_Global
        End Get
        Set(ByVal value As String)
            ' Replaces the key outright. Nothing here tracks the previous id, so a caller that
            ' renames a global variable must handle any references to the old key itself.
            OId_Variable_Global = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_plantilla() As Integer
        Get
            Return OId_plantilla
        End Get
        Set(ByVal value As Integer)
            OId_plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A variable row. The String Id_Variable is its only key field here; Id_Plantilla, Id_Pais and
''' Id_Tipo_Cooperativa are stored as given and not checked against anything.
''' </summary>
Public Class VariableOBD
    '
    '=====================================================
    '
    Private OId_Variable As String
    Private ODescripcion As String
    ''' <summary>
    ''' Integer here, while Tipo_VariableOBD.Id_Tipo_Variable is a Long.
    ''' </summary>
    Private OId_Tipo_Variable As Integer
    ''' <summary>
    ''' Here the name is Id_Plantilla with a capital P, so an exact-name reflection lookup must
    ''' switch casing between this class and the accumulated ones.
    ''' </summary>
    Private OId_Plantilla As Integer
    Private OId_Pais As Integer
    ''' <summary>
    ''' The only cooperative-type field in this file. UsuarioOBD's Id_Cooperativa is a different
    ''' field and is not linked to it.
    ''' </summary>
    Private OId_Tipo_Cooperativa As Integer
    ''' <summary>
    ''' A Double, so a Valor that was never set reads 0 and cannot be told apart from a stored zero.
    ''' </summary>
    Private OValor As Double
    '
    '=====================================================
    '
    Public Property Id_Variable() As String
        Get
            Return OId_Variable
        End Get
        Set(ByVal value As String)
            OId_Variable = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Tipo_Variable() As Integer
        Get
            Return OId_Tipo_Variable
        End Get
        Set(ByVal value As Integer)
            ' An Integer setter, so a Long from Tipo_VariableOBD must be narrowed first. CInt(7L)
            ' gives 7.
            OId_Tipo_Variable = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Plantilla() As Integer
        Get
            Return OId_Plantilla
        End Get
        Set(ByVal value As Integer)
            OId_Plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Tipo_Cooperativa() As Integer
        Get
            Return OId_Tipo_Cooperativa
        End Get
        Set(ByVal value As Integer)
            OId_Tipo_Cooperativa = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Valor() As Double
        Get
            ' A Double holds integers exactly only up to 9,007,199,254,740,992. Assigning
            ' 9,007,199,254,740,993 reads back as 9,007,199,254,740,992.
            Return OValor
        End Get
        Set(ByVal value As Double)
            ' NaN and infinities are valid Doubles and are stored as given. Double.NaN compared
            ' with = is False even against itself, so equality tests on Valor can fail for that
            ' value.
            OValor = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' An extra variable value tied to a user and a country. It has no description or template field.
''' </summary>
Public Class Variables_ExtrasOBD
    '=====================================================
    '
    Private OId_Variable_Extra As String
    ''' <summary>
    ''' An unset Valor reads 0, the same as a stored zero.
    ''' </summary>
    Private OValor As Double
    ''' <summary>
    ''' Integer here, while UsuarioOBD.Id_Usuario is a Long. Values coming from that side must fit
    ''' in an Integer.
    ''' </summary>
    Private OId_Usuario As Integer
    ''' <summary>
    ''' Id_Pais is an Integer here, while Id_Usuario must be narrowed from UsuarioOBD's Long. Only
    ''' the user field needs a conversion.
    ''' </summary>
    Private OId_Pais As Integer
    '
    '=====================================================
    '
    Public Property Id_Variable_Extra() As String
        Get
            ' The String key is the only identifier. Two instances can share it and differ in
            ' Id_Usuario or Id_Pais, and nothing here stops that.
            Return OId_Variable_Extra
        End Get
        Set(ByVal value As String)
            OId_Variable_Extra = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            ' Stores the Double as given. A value such as 1.5 is not rounded or scaled.
            OValor = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Usuario() As Integer
        Get
            Return OId_Usuario
        End Get
        Set(ByVal value As Integer)
            ' Accepts any Integer, negatives included, with no check that such a user exists.
            OId_Usuario = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A prior-period value. Unlike the accumulated and average classes, it carries a Valor and has no
''' Incluir_Evaluacion.
''' </summary>
Public Class VarPeriodo_AnteriorOBD
    '
    '=====================================================
    '
    Private OId_VarPeriodo_Anterior As String
    ''' <summary>
    ''' The text is separate from the String key and from Id_Origen.
    ''' </summary>
    Private ODescripcion As String
    Private OId_Origen As String
    ''' <summary>
    ''' Periodo and Mes are Integers here, like in the other period classes, even though
    ''' Id_Plantilla and Id_Pais below are Longs.
    ''' </summary>
    Private OPeriodo As Integer
    Private OMes As Integer
    ''' <summary>
    ''' Id_Plantilla and Id_Pais are Long here but Integer in the other classes. Converting one of
    ''' these into those properties fails for values above Integer.MaxValue.
    ''' </summary>
    Private OId_Plantilla As Long
    ''' <summary>
    ''' A Long again. Comparisons with the Integer Id_Pais of other classes widen the Integer side
    ''' and need no conversion.
    ''' </summary>
    Private OId_Pais As Long
    ''' <summary>
    ''' An unset Valor reads 0, the same as a stored zero.
    ''' </summary>
    Private OValor As Double
    '
    '=====================================================
    '
    Public Property Id_VarPeriodo_Anterior() As String
        Get
            Return OId_VarPeriodo_Anterior
        End Get
        Set(ByVal value As String)
            OId_VarPeriodo_Anterior = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Origen() As String
        Get
            Return OId_Origen
        End Get
        Set(ByVal value As String)
            OId_Origen = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodo() As Integer
        Get
            Return OPeriodo
        End Get
        Set(ByVal value As Integer)
            OPeriodo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            OMes = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Plantilla() As Long
        Get
            ' Returns a Long. Narrowing it into VariableOBD.Id_Plantilla works for small values,
            ' so CInt(12L) gives 12, while a stored 2,147,483,648 raises an OverflowException
            ' there.
            Return OId_Plantilla
        End Get
        Set(ByVal value As Long)
            OId_Plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Long
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Long)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            ' The Double is stored exactly as assigned. Whether it is a total, an average or
            ' another figure is not recorded in this class.
            OValor = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' Same field layout as the accumulated classes, for averages over accounts. It also has no Valor.
''' </summary>
Public Class VarPromedio_CuentaOBD
    '
    '=====================================================
    '
    Private OId_VarPromedio_Cuenta As String
    ''' <summary>
    ''' Descripcion is stored separately from the String key and is not derived from it.
    ''' </summary>
    Private ODescripcion           As String
    Private OId_Origen             As String
    ''' <summary>
    ''' Periodo is an Integer, so numeric ordering applies, and 10 comes after 9.
    ''' </summary>
    Private OPeriodo               As Integer
    ''' <summary>
    ''' An Integer flag. Any value is kept, and an unset one reads 0.
    ''' </summary>
    Private OIncluir_Evaluacion    As Integer
    Private OMes                   As Integer
    Private OId_plantilla          As Integer
    Private OId_Pais               As Integer
    '
    '=====================================================
    '
    Public Property Id_VarPromedio_Cuenta() As String
        Get
            ' The key is a String held only in this field. Keys from the accumulated classes can
            ' carry the same text, and nothing here distinguishes them.
            Return OId_VarPromedio_Cuenta
        End Get
        Set(ByVal value As String)
            OId_VarPromedio_Cuenta = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Origen() As String
        Get
            Return OId_Origen
        End Get
        Set(ByVal value As String)
            OId_Origen = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodo() As Integer
        Get
            Return OPeriodo
        End Get
        Set(ByVal value As Integer)
            OPeriodo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Incluir_Evaluacion() As Integer
        Get
            Return OIncluir_Evaluacion
        End Get
        Set(ByVal value As Integer)
            OIncluir_Evaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            OMes = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_plantilla() As Integer
        Get
            Return OId_plantilla
        End Get
        Set(ByVal value As Integer)
            OId_plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' Same field layout as VarPromedio_CuentaOBD, keyed by a variable id.
''' </summary>
Public Class VarPromedio_VariableOBD
    '
    '=====================================================
    '
    Private OId_VarPromedio_Variable As String
    Private ODescripcion As String
    Private OId_Origen As String
    Private OPeriodo As Integer
    ''' <summary>
    ''' The same Integer flag as in VarPromedio_CuentaOBD, read as 0 when never assigned.
    ''' </summary>
    Private OIncluir_Evaluacion As Integer
    Private OMes As Integer
    ''' <summary>
    ''' Lower-case p, consistent with the other average classes.
    ''' </summary>
    Private OId_plantilla As Integer
    Private OId_Pais As Integer
    '
    '=====================================================
    '
    Public Property Id_VarPromedio_Variable() As String
        Get
            Return OId_VarPromedio_Variable
        End Get
        Set(ByVal value As String)
            ' Nothing is accepted as a key and kept as the stored value.
            OId_VarPromedio_Variable = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Origen() As String
        Get
            Return OId_Origen
        End Get
        Set(ByVal value As String)
            OId_Origen = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodo() As Integer
        Get
            Return OPeriodo
        End Get
        Set(ByVal value As Integer)
            OPeriodo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Incluir_Evaluacion() As Integer
        Get
            Return OIncluir_Evaluacion
        End Get
        Set(ByVal value As Integer)
            OIncluir_Evaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            OMes = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_plantilla() As Integer
        Get
            Return OId_plantilla
        End Get
        Set(ByVal value As Integer)
            OId_plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' Same field layout as VarPromedio_CuentaOBD, keyed by a temporary-variable id.
''' </summary>
Public Class VarPromedio_VarTempOBD
    '
    '=====================================================
    '
    Private OId_VarPromedio_VarTemp As String
    Private ODescripcion            As String
    Private OId_Origen              As String
    Private OPeriodo                As Integer
    ''' <summary>
    ''' The same Integer flag again. A value such as 2 passes through without being reduced to 1.
    ''' </summary>
    Private OIncluir_Evaluacion     As Integer
    Private OMes                    As Integer
    ''' <summary>
    ''' Lower-case p, the same as VarPromedio_CuentaOBD and VarPromedio_VariableOBD.
    ''' </summary>
    Private OId_plantilla           As Integer
    Private OId_Pais                As Integer
    '
    '=====================================================
    '
    Public Property Id_VarPromedio_VarTemp() As String
        Get
            ' This String key and VarTempOBD.Id_VarTemp are both Strings, and nothing here links
            ' the two.
            Return OId_VarPromedio_VarTemp
        End Get
        Set(ByVal value As String)
            OId_VarPromedio_VarTemp = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Origen() As String
        Get
            Return OId_Origen
        End Get
        Set(ByVal value As String)
            OId_Origen = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodo() As Integer
        Get
            Return OPeriodo
        End Get
        Set(ByVal value As Integer)
            OPeriodo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Incluir_Evaluacion() As Integer
        Get
            Return OIncluir_Evaluacion
        End Get
        Set(ByVal value As Integer)
            OIncluir_Evaluacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            OMes = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_plantilla() As Integer
        Get
            Return OId_plantilla
        End Get
        Set(ByVal value As Integer)
            OId_plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A temporary variable whose Formula is kept as text. Nothing here parses or evaluates it, so
''' Valor is only what the caller assigns and is never derived from Formula.
''' </summary>
Public Class VarTempOBD
    '
    '=====================================================
    '
    Private OId_VarTemp As String
    Private ODescripcion As String
    ''' <summary>
    ''' Changing Formula leaves the previously stored Valor in place. A reader sees the old result
    ''' next to the new text until Valor is assigned again.
    ''' </summary>
    Private OFormula As String
    ''' <summary>
    ''' Capital P, unlike the VarAcumulado and VarPromedio classes.
    ''' </summary>
    Private OId_Plantilla As Integer
    Private OId_Pais As Integer
    ''' <summary>
    ''' As in VariableOBD, an unset Valor reads 0, which is the same as a real zero result.
    ''' </summary>
    Private OValor As Double
    '
    '=====================================================
    '
    Public Property Id_VarTemp() As String
        Get
            Return OId_VarTemp
        End Get
        Set(ByVal value As String)
            OId_VarTemp = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Formula() As String
        Get
            Return OFormula
        End Get
        Set(ByVal value As String)
            ' The text is stored as given. Nothing here checks that it is a well-formed
            ' expression.
            OFormula = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Plantilla() As Integer
        Get
            Return OId_Plantilla
        End Get
        Set(ByVal value As Integer)
            OId_Plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            ' Assigning Valor does not touch Formula. The two fields are independent.
            OValor = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A version row. Url is kept as given, with no check that it is a well-formed address.
''' </summary>
Public Class VersionOBD
    '
    '=====================================================
    '
    Private OId_Version As Integer
    ''' <summary>
    ''' Descripcion is plain text, with no ordering or version number taken from it.
    ''' </summary>
    Private ODescripcion As String
    Private OUrl As String
    '
    '=====================================================
    '
    Public Property Id_Version() As Integer
        Get
            ' An Integer, so comparing two versions by this number is numeric, and 10 ranks above
            ' 9.
            Return OId_Version
        End Get
        Set(ByVal value As Integer)
            OId_Version = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Url() As String
        Get
            Return OUrl
        End Get
        Set(ByVal value As String)
            ' Stored as a String and not turned into a System.Uri, so a relative path or any other
            ' text is returned unchanged.
            OUrl = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A volatility figure for one Id_Codigo. Periodos is stored on its own, and nothing here relates
''' it to Desviacion or checks it for zero.
''' </summary>
Public Class VolatilidadOBD
    '
    '=====================================================
    '
    Private OId_Codigo As String
    ''' <summary>
    ''' A Double. A negative Desviacion is stored as readily as a positive one.
    ''' </summary>
    Private ODesviacion As Double
    ''' <summary>
    ''' Any Integer is kept, negative counts such as -3 included.
    ''' </summary>
    Private OPeriodos As Integer

    '
    '=====================================================
    '
    Public Property Id_Codigo() As String
        Get
            Return OId_Codigo
        End Get
        Set(ByVal value As String)
            OId_Codigo = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Desviacion() As Double
        Get
            ' Returns the stored Double with no rounding. A value of 0.125 reads back as 0.125.
            Return ODesviacion
        End Get
        Set(ByVal value As Double)
            ODesviacion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Periodos() As Integer
        Get
            Return OPeriodos
        End Get
        Set(ByVal value As Integer)
            OPeriodos = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
''' <summary>
''' A Z-score formula. It has no id property; the only numeric fields are Id_Plantilla and Id_Pais.
''' Formula is stored as text and is not evaluated here.
''' </summary>
Public Class ZscoreOBD
    '
    '=====================================================
    '
    Private ODescripcion As String
    ''' <summary>
    ''' The only field that holds the expression. No computed result is cached next to it.
    ''' </summary>
    Private OFormula As String
    ''' <summary>
    ''' With no id field, two instances with the same Id_Plantilla and Id_Pais cannot be told apart
    ''' by any key here.
    ''' </summary>
    Private OId_Plantilla As Integer
    Private OId_Pais As Integer
    '
    '=====================================================
    '
    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Formula() As String
        Get
            Return OFormula
        End Get
        Set(ByVal value As String)
            ' Replaces the whole text. No earlier formula is kept, and nothing is evaluated on
            ' assignment.
            OFormula = value
        End Set
    End Property

    '
    '=====================================================
    '
    Public Property Id_Plantilla() As Integer
        Get
            Return OId_Plantilla
        End Get
        Set(ByVal value As Integer)
            OId_Plantilla = value
        End Set
    End Property
    '
    '=====================================================
    '
    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property
    '
    '=====================================================
    '
End Class
