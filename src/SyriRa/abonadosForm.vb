' Lets the user browse, create, edit, delete and print subscriber records, working on the shared
' abonadoSeleccionado record. preparaForm sets the buttons from superuser and the current
' selection, fills the province, panel, configuration and contact combos from the shared lists,
' and then calls muestraAbonado to show the record read-only. Alta and Editar keep the prior state
' in abonadoBack and open the fields for editing. Ok validates the input, writes it into
' abonadoSeleccionado, saves it and reloads the list, while Cancelar puts back what abonadoBack
' held. The combos must be filled before muestraAbonado runs so that its lookups by id have items
' to select.
Namespace SyriRa
Public Class abonadosForm

    Public Sub cargaForm()

        ' Sizes the form to two thirds of the screen's working area. The Double result is rounded
        ' when it is assigned, so a working area 1040 pixels high gives 693.33, and the height
        ' becomes 693.
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height / 1.5
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width / 1.5

    End Sub

    ''' <summary>
    ''' Called both to open the form and to refresh it after a search. Ok and Cancelar stay disabled
    ''' until Alta or Editar starts an edit.
    ''' </summary>
    Public Sub preparaForm()

        Ok.Enabled = False
        Cancelar.Enabled = False
        ' Only a superuser can add records. Delete, edit and print also need a selected record,
        ' and all four stay off for other users.
        If superuser = True Then
            Alta.Enabled = True
            If abonadoSeleccionado Is Nothing Then
                Baja.Enabled = False
                Editar.Enabled = False
                Imprimir.Enabled = False
            Else
                Baja.Enabled = True
                Editar.Enabled = True
                Imprimir.Enabled = True
            End If
        Else
            Alta.Enabled = False
            Baja.Enabled = False
            Editar.Enabled = False
            Imprimir.Enabled = False
        End If

        ' Carga tres combos desplegables
        With ComboProvincia.Items
            ' Each combo is cleared before it is filled, so repeated calls to preparaForm do not
            ' add the same items again.
            .Clear()
            Dim p As provincia
            For Each p In provincias
                .Add(p)
            Next
        End With
        With ComboPanel.Items
            .Clear()
            Dim p As panel
            For Each p In paneles
                .Add(p)
            Next
        End With
        With ComboConfiguracion.Items
            .Clear()
            Dim p As configuracion
            For Each p In configuraciones
                .Add(p)
            Next
        End With

        ' Carga los combos para seleccionar contactos
        ComboRelacion1.Items.Clear()
        ComboRelacion2.Items.Clear()
        ComboRelacion3.Items.Clear()
        Dim c As contacto
        ' The same contact objects go into all three relation combos, so each of the three contact
        ' slots can pick from the full list on its own.
        For Each c In contactos
            ComboRelacion1.Items.Add(c)
            ComboRelacion2.Items.Add(c)
            ComboRelacion3.Items.Add(c)
        Next

        ' Called with no argument, so every field is shown read-only.
        muestraAbonado()

    End Sub

    ''' <summary>
    ''' Opens the search dialog modally, with Tag telling it which kind of record to search.
    ''' preparaForm runs once the dialog closes, so the buttons and fields reflect whatever
    ''' abonadoSeleccionado holds afterwards.
    ''' </summary>
    Private Sub Buscar_Click(sender As Object, e As EventArgs) Handles Buscar.Click

        With buscarForm
            .Tag = "abonado"
            .Text = " Buscar abonado"
            .ShowDialog()
            preparaForm()
        End With

    End Sub

    ''' <summary>
    ''' With modoEdicion False every input is read-only or disabled. With True every input except
    ''' the id can be edited. The fields are then filled from abonadoSeleccionado, or cleared when
    ''' it is Nothing.
    ''' </summary>
    Private Sub muestraAbonado(Optional modoEdicion As Boolean = False)

        ' Trata los objetos: ID y los que siempre están bloqueados
        TextIdAbonado.ReadOnly = True
        TextCodigo.ReadOnly = Not modoEdicion

        ComboPanel.Enabled = modoEdicion
        ComboConfiguracion.Enabled = modoEdicion

        TextApellido.ReadOnly = Not modoEdicion
        TextNombre.ReadOnly = Not modoEdicion
        TextCalle.ReadOnly = Not modoEdicion
        TextNumero.ReadOnly = Not modoEdicion
        TextPiso.ReadOnly = Not modoEdicion
        TextDepto.ReadOnly = Not modoEdicion
        TextLocalidad.ReadOnly = Not modoEdicion
        ComboProvincia.Enabled = modoEdicion
        TextCP.ReadOnly = Not modoEdicion
        TextTel1.ReadOnly = Not modoEdicion
        TextTel2.ReadOnly = Not modoEdicion

        TextContacto1.ReadOnly = Not modoEdicion
        TextTelefono1.ReadOnly = Not modoEdicion
        TextContacto2.ReadOnly = Not modoEdicion
        TextTelefono2.ReadOnly = Not modoEdicion
        TextContacto3.ReadOnly = Not modoEdicion
        TextTelefono3.ReadOnly = Not modoEdicion
        ComboRelacion1.Enabled = modoEdicion
        ComboRelacion2.Enabled = modoEdicion
        ComboRelacion3.Enabled = modoEdicion

        TextObservaciones.ReadOnly = Not modoEdicion

        ' Clearing TextCodigo before the combos go to -1 matters. Setting SelectedIndex fires
        ' ComboConfiguracion_SelectedIndexChanged, which finds no complete selection, so it writes
        ' no code.
        If abonadoSeleccionado Is Nothing Then
            TextIdAbonado.Text = ""
            TextCodigo.Text = ""
            ComboPanel.SelectedIndex = -1
            ComboConfiguracion.SelectedIndex = -1
            TextApellido.Text = ""
            TextNombre.Text = ""
            TextCalle.Text = ""
            TextNumero.Text = ""
            TextPiso.Text = ""
            TextDepto.Text = ""
            TextLocalidad.Text = ""
            ComboProvincia.SelectedIndex = -1
            TextCP.Text = ""
            TextTel1.Text = ""
            TextTel2.Text = ""
            TextContacto1.Text = ""
            TextTelefono1.Text = ""
            TextContacto2.Text = ""
            TextTelefono2.Text = ""
            TextContacto3.Text = ""
            TextTelefono3.Text = ""
            ComboRelacion1.SelectedIndex = -1
            ComboRelacion2.SelectedIndex = -1
            ComboRelacion3.SelectedIndex = -1
            TextObservaciones.Text = ""
        Else
            With abonadoSeleccionado
                TextIdAbonado.Text = .id_abonado
                TextCodigo.Text = .codigo
                ' The ids are turned back into objects from the same shared lists that filled the
                ' combos. TextCodigo is already set at this point, so a record with a stored code
                ' keeps it when the selection handler fires. A record with an empty code gets the
                ' looked-up one, even in read-only mode.
                ComboPanel.SelectedItem = panel.findPanelById(paneles, .id_panel)
                ComboConfiguracion.SelectedItem = configuracion.findConfiguracionById(configuraciones, .id_configuracion)

                TextApellido.Text = .apellido
                TextNombre.Text = .nombre
                TextCalle.Text = .calle
                TextNumero.Text = .numero
                TextPiso.Text = .piso
                TextDepto.Text = .depto
                TextLocalidad.Text = .localidad
                ComboProvincia.SelectedItem = provincia.findProvinciaById(provincias, .id_provincia)
                TextCP.Text = .cp
                TextTel1.Text = .tel1
                TextTel2.Text = .tel2

                TextContacto1.Text = .ref_contacto1
                TextTelefono1.Text = .tel_contacto1
                TextContacto2.Text = .ref_contacto2
                TextTelefono2.Text = .tel_contacto2
                TextContacto3.Text = .ref_contacto3
                TextTelefono3.Text = .tel_contacto3
                ComboRelacion1.SelectedItem = contacto.findContactoById(contactos, .id_contacto1)
                ComboRelacion2.SelectedItem = contacto.findContactoById(contactos, .id_contacto2)
                ComboRelacion3.SelectedItem = contacto.findContactoById(contactos, .id_contacto3)


                TextObservaciones.Text = .observaciones
            End With
        End If

        ' Busca el código de programación
        If modoEdicion AndAlso ((ComboConfiguracion.SelectedIndex > -1) And (ComboPanel.SelectedIndex > -1)) Then
            ' A code that is already present, whether stored or typed, is never replaced. Only an
            ' empty box gets the value that leeCodigoAcceso returns for the chosen configuration
            ' and panel.
            If TextCodigo.Text.Trim = "" Then
                TextCodigo.Text = leeCodigoAcceso(CType(ComboConfiguracion.SelectedItem, configuracion).id, CType(ComboPanel.SelectedItem, panel).id)
            End If
        End If


    End Sub

    ''' <summary>
    ''' abonadoBack keeps a reference to the record that was selected, which may itself be Nothing.
    ''' Setting abonadoSeleccionado to Nothing makes muestraAbonado show empty, editable fields, and
    ''' it makes Ok create a new record.
    ''' </summary>
    Private Sub Alta_Click(sender As Object, e As EventArgs) Handles Alta.Click

        ' Guarda el abonado actual y prepara un registro vacío
        abonadoBack = abonadoSeleccionado
        abonadoSeleccionado = Nothing
        Alta.Enabled = False
        Baja.Enabled = False
        Editar.Enabled = False
        Imprimir.Enabled = False
        Ok.Enabled = True
        Cancelar.Enabled = True
        muestraAbonado(True)

    End Sub

    ''' <summary>
    ''' Holds the state to return to if the edit is cancelled. After Alta it is the previously
    ''' selected object. After Editar it is a separate copy. It is set back to Nothing once Ok or
    ''' Cancelar finishes.
    ''' </summary>
    Public abonadoBack As abonado

    Private Sub Editar_Click(sender As Object, e As EventArgs) Handles Editar.Click

        ' Hace una copia del abonado seleccionado
        abonadoBack = New abonado
        ' A copy is needed because Cancelar restores by copying these values back into the same
        ' object, so the original values must be kept apart from it. The Editar button is only
        ' enabled when a record is selected, so abonadoSeleccionado is set here.
        abonadoSeleccionado.copyTo(abonadoBack)

        Alta.Enabled = False
        Baja.Enabled = False
        Editar.Enabled = False
        Imprimir.Enabled = False
        Ok.Enabled = True
        Cancelar.Enabled = True
        muestraAbonado(True)

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure. Each failure sets
    ''' DialogResult to None so the form does not close, shows a message and leaves the edit mode
    ''' on.
    ''' </summary>
    Private Sub Ok_Click(sender As Object, e As EventArgs) Handles Ok.Click

        ' Verifica si ingresó el código de UD
        If TextCodigo.Text.Trim = "" Then
            MsgBox("Debe ingresar el código de upload/download.", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        Else
            ' The code is valid only if turning it into a number and back gives the same four
            ' digits. For example, "1a" becomes "001A". Val("&H1A") is 26, and Hex("26") is "1A",
            ' padded to "001A", so it matches. "1G" becomes "001G", but Val stops at G and returns
            ' 1, which pads to "0001", so it is rejected. More than four digits are rejected too.
            Dim codigo As String = Microsoft.VisualBasic.Right("0000" + TextCodigo.Text.ToUpper.Trim, 4)
            Dim menor As String = "0000"
            Dim mayor As Double = Val("&H" + TextCodigo.Text)
            If codigo <> Microsoft.VisualBasic.Right(menor + Hex(mayor.ToString.ToUpper.Trim), 4) Or TextCodigo.Text.Trim.Length > 4 Then
                MsgBox("El código de upload/download debe ser un número hexadecimal de 4 dígitos.", MsgBoxStyle.Information, "Atención")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        ' Verifica si pusieron nombre y apellido
        If TextNombre.Text.Trim = "" Then
            MsgBox("Debe ingresar un nombre para el abonado.", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        If TextApellido.Text.Trim = "" Then
            MsgBox("Debe ingresar un apellido para el abonado.", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If

        ' Verifica si puso panel, configuración
        If ComboPanel.SelectedItem Is Nothing Then
            MsgBox("Debe seleccionar un panel para el abonado.", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        If ComboConfiguracion.SelectedItem Is Nothing Then
            MsgBox("Debe seleccionar una configuración para el abonado.", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If

        ' Verifica si ingresó bien la dirección
        If (TextCalle.Text.Trim = "") Or (TextNumero.Text.Trim = "") Or (TextLocalidad.Text.Trim = "") Or (ComboProvincia.SelectedItem Is Nothing) Then
            MsgBox("Debe ingresar la dirección completa del abonado (calle, número, localidad, provincia).", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If


        ' Verifica que al menos ingresen un teléfono en "Teléfonos de contacto"
        If TextTel1.Text.Trim = "" Then
            MsgBox("Debe ingresar el teléfono de contacto (teléfono 1).", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If

        ' Si puso algún contacto, tiene que tener nombre y teléfono completo
        If ComboRelacion1.Text.Trim <> "" Then
            If TextContacto1.Text.Trim = "" Then
                MsgBox("Debe ingresar el nombre de todos los contactos habilitados.", MsgBoxStyle.Information, "Atención")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
            If TextTelefono1.Text.Trim = "" Then
                MsgBox("Debe ingresar el teléfono de todos los contactos habilitados.", MsgBoxStyle.Information, "Atención")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If
        If ComboRelacion2.Text.Trim <> "" Then
            If TextContacto2.Text.Trim = "" Then
                MsgBox("Debe ingresar el nombre de todos los contactos habilitados.", MsgBoxStyle.Information, "Atención")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
            If TextTelefono2.Text.Trim = "" Then
                MsgBox("Debe ingresar el teléfono de todos los contactos habilitados.", MsgBoxStyle.Information, "Atención")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If
        If ComboRelacion3.Text.Trim <> "" Then
            If TextContacto3.Text.Trim = "" Then
                MsgBox("Debe ingresar el nombre de todos los contactos habilitados.", MsgBoxStyle.Information, "Atención")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
            If TextTelefono3.Text.Trim = "" Then
                MsgBox("Debe ingresar el teléfono de todos los contactos habilitados.", MsgBoxStyle.Information, "Atención")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        ' For a new record started with Alta a fresh object is created. The id is not set here.
        If abonadoSeleccionado Is Nothing Then abonadoSeleccionado = New abonado

        With abonadoSeleccionado

            ' Aqui no se graba el ID
            .apellido = TextApellido.Text
            .calle = TextCalle.Text
            .cp = TextCP.Text
            .depto = TextDepto.Text
            If Not ComboConfiguracion.SelectedItem Is Nothing Then
                .id_configuracion = CType(ComboConfiguracion.SelectedItem, configuracion).id
            End If
            If Not ComboRelacion1.SelectedItem Is Nothing Then
                .id_contacto1 = CType(ComboRelacion1.SelectedItem, contacto).id
            End If
            If Not ComboRelacion2.SelectedItem Is Nothing Then
                .id_contacto2 = CType(ComboRelacion2.SelectedItem, contacto).id
            End If
            If Not ComboRelacion3.SelectedItem Is Nothing Then
                .id_contacto3 = CType(ComboRelacion3.SelectedItem, contacto).id
            End If
            If Not ComboPanel.SelectedItem Is Nothing Then
                .id_panel = CType(ComboPanel.SelectedItem, panel).id
            End If
            If Not ComboProvincia.SelectedItem Is Nothing Then
                .id_provincia = CType(ComboProvincia.SelectedItem, provincia).id
            End If
            .codigo = TextCodigo.Text
            .localidad = TextLocalidad.Text
            .nombre = TextNombre.Text
            .numero = TextNumero.Text
            .observaciones = TextObservaciones.Text
            .piso = TextPiso.Text

            .ref_contacto1 = TextContacto1.Text
            .ref_contacto2 = TextContacto2.Text
            .ref_contacto3 = TextContacto3.Text
            .tel_contacto1 = TextTelefono1.Text
            .tel_contacto2 = TextTelefono2.Text
            .tel_contacto3 = TextTelefono3.Text
            .tel1 = TextTel1.Text
            .tel2 = TextTel2.Text

        End With

        ' Guarda en la base de datos
        saveAbonado(abonadoSeleccionado)
        ' The edit is committed, so there is nothing left for Cancelar to restore.
        abonadoBack = Nothing

        Ok.Enabled = False
        Cancelar.Enabled = False
        Alta.Enabled = True
        If abonadoSeleccionado Is Nothing Then
            Baja.Enabled = False
            Editar.Enabled = False
            Imprimir.Enabled = False
        Else
            Baja.Enabled = True
            Editar.Enabled = True
            Imprimir.Enabled = True
        End If

        ' The list of records is reloaded after the save. The record that was just saved is then
        ' shown read-only.
        readAbonados(False)
        muestraAbonado()

    End Sub

    ''' <summary>
    ''' After Alta, abonadoSeleccionado is Nothing, so the earlier reference is put back, and it
    ''' stays Nothing if no record had been selected. After Editar, the copy's values are written
    ''' back into the same object so that the edited fields are undone.
    ''' </summary>
    Private Sub Cancelar_Click(sender As Object, e As EventArgs) Handles Cancelar.Click

        ' Restaura el abonado guardado antes de la edición

        If abonadoSeleccionado Is Nothing Then
            If abonadoBack IsNot Nothing Then
                abonadoSeleccionado = abonadoBack
            End If
        Else
            If abonadoBack IsNot Nothing Then
                abonadoBack.copyTo(abonadoSeleccionado)
            End If
        End If
        ' abonadoBack is cleared so that a later cancel cannot restore stale values.
        abonadoBack = Nothing

        Ok.Enabled = False
        Cancelar.Enabled = False
        Alta.Enabled = True
        ' The buttons follow the same rule as in preparaForm for a superuser, since only a
        ' superuser could have started the edit.
        If abonadoSeleccionado Is Nothing Then
            Baja.Enabled = False
            Editar.Enabled = False
            Imprimir.Enabled = False
        Else
            Baja.Enabled = True
            Editar.Enabled = True
            Imprimir.Enabled = True
        End If
        muestraAbonado()

    End Sub

    ''' <summary>
    ''' Nothing is deleted unless the user answers Yes. After deleting, the list is reloaded, the
    ''' selection is cleared and the fields are emptied. Alta stays as it was.
    ''' </summary>
    Private Sub Baja_Click(sender As Object, e As EventArgs) Handles Baja.Click

        If MsgBox("Seguro que desea eliminar el abonado seleccionado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atención") = MsgBoxResult.Yes Then
            deleteAbonado(abonadoSeleccionado)
            readAbonados(False)
            abonadoSeleccionado = Nothing

            Baja.Enabled = False
            Editar.Enabled = False
            Imprimir.Enabled = False
            muestraAbonado()
        End If

    End Sub

    ''' <summary>
    ''' Opens the print form modally.
    ''' </summary>
    Private Sub Imprimir_Click(sender As Object, e As EventArgs) Handles Imprimir.Click

        impresionAbonadoForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Handles changes on both the configuration combo and the panel combo. Once both have a
    ''' selection and the code box is empty, it fills the code from leeCodigoAcceso. It also fires
    ''' when muestraAbonado sets the selections from code.
    ''' </summary>
    Private Sub ComboConfiguracion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboConfiguracion.SelectedIndexChanged, ComboPanel.SelectedIndexChanged

        If (ComboConfiguracion.SelectedIndex > -1) And (ComboPanel.SelectedIndex > -1) Then
            If TextCodigo.Text.Trim = "" Then
                TextCodigo.Text = leeCodigoAcceso(CType(ComboConfiguracion.SelectedItem, configuracion).id, CType(ComboPanel.SelectedItem, panel).id)
            End If
        End If

    End Sub

End Class
End Namespace
