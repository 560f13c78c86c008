' Builds lists of text entries, each paired with a font, that describe the selected subscriber,
' its events or a panel configuration, and prints such a list over as many pages as it needs. A
' builder function returns a printerString array, and imprimirTexto lets the user pick a printer,
' stores that array in module state, resets the entry index and page counter, then starts the job.
' The PrintPage handler draws the footer and rules, then fills the body with entries in order,
' keeping whatever part of an entry did not fit for the next page. Printing removes the printed
' text from the entries it is given.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text

Imports System.Windows
Imports System.Windows.Forms

Namespace SyriRa
Module printModule
    ''' <summary>
    ''' One printable block of text with the font it is drawn in; the text may span several wrapped
    ''' lines or contain line breaks.
    ''' </summary>
    Class printerString
        Public text As String = ""
        Public font As Font
        Public firstTab As String = ""
        Public nextTab As String = ""
        Public Sub New(ByVal s As String)
            text = s
            ' With no font given, the entry is drawn in 10-point regular Arial.
            font = New Font("Arial", 10, FontStyle.Regular)
        End Sub
        Public Sub New(ByVal s As String, ByVal f As Font)
            text = s
            font = f
        End Sub
        Public Sub New(ByVal s As String, ByVal f As Font, ByVal fTab As String, ByVal nTab As String)
            text = s
            font = f
            firstTab = fTab
            nextTab = nTab
        End Sub
    End Class

    ''' <summary>
    ''' Fonts shared by the builder functions; the fixed-width faces keep space-padded labels
    ''' aligned in columns.
    ''' </summary>
    Private ReadOnly titleFont As New Font("Lucida Console", 12 _
                                    , FontStyle.Bold Or FontStyle.Underline)
    Private ReadOnly importantFont As New Font("Lucida Console", 10 _
                                    , FontStyle.Underline)
    Private ReadOnly defaultFont As New Font("Lucida Console", 10 _
                                    , FontStyle.Regular)
    Private ReadOnly fixedFont As New Font("Lucida Console", 10 _
                                    , FontStyle.Regular)
    Private ReadOnly smallFixedFont As New Font("Lucida Console", 8 _
                                    , FontStyle.Regular)
    ''' <summary>
    ''' Used only for single-space entries, which act as small vertical gaps between sections.
    ''' </summary>
    Private ReadOnly spaceFont As New Font("Lucida Console", 6 _
                                    , FontStyle.Regular)
    ''' <summary>
    ''' Declared WithEvents so the Handles clause can bind the PrintPage handler; the same document
    ''' object serves every print job.
    ''' </summary>
    Private WithEvents pd As New PrintDocument
    ''' <summary>
    ''' The entries of the current job; the handler shortens their text as it prints them.
    ''' </summary>
    Private stringToPrint() As printerString
    ''' <summary>
    ''' Index of the entry being printed; it persists between PrintPage calls so a page resumes
    ''' where the previous one stopped.
    ''' </summary>
    Private indice As ULong = 0
    ''' <summary>
    ''' Number printed in the footer of the next page drawn.
    ''' </summary>
    Private hoja As ULong = 1
    '------------------------------------------------------------------------------------------
    Private Sub printDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                                        Handles pd.PrintPage
        Dim numchars As Integer = 0
        Dim numlinesfilled As Integer = 0
        Dim rc As Rectangle
        Dim stringSize As SizeF

        rc = e.MarginBounds

        ' The height of the page number in the small font serves as the line unit for placing the
        ' rules and reserving header and footer space.
        stringSize = e.Graphics.MeasureString(CStr(hoja), smallFixedFont, rc.Size _
                                 , StringFormat.GenericTypographic, numchars, numlinesfilled)

        e.Graphics.DrawString(stringModule.COPYRIGHT, smallFixedFont, Brushes.Black _
                                      , rc, New StringFormat With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Far})
        e.Graphics.DrawString(CStr(hoja), smallFixedFont, Brushes.Black _
                                 , rc, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Far})
        e.Graphics.DrawString(Format(Now, "dd/MM/yyyy HH:mm") + "hs", smallFixedFont, Brushes.Black _
                              , rc, New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Far})

        ' The top rule sits half a line below the top margin, and the bottom rule sits one and a
        ' half lines above the bottom margin, just over the footer text.
        e.Graphics.DrawLine(Pens.Black, rc.Left, CInt(rc.Top + stringSize.Height * 0.5) _
                            , rc.Right, CInt(rc.Top + stringSize.Height * 0.5))
        e.Graphics.DrawLine(Pens.Black, rc.Left, CInt(rc.Bottom - stringSize.Height * 1.5) _
                            , rc.Right, CInt(rc.Bottom - stringSize.Height * 1.5))

        ' Shrinking by three lines and shifting down one leaves the body between the rules. With
        ' margins 100 to 1000 and a 12-unit line, the body runs from 112 to 976 and the bottom
        ' rule is at 982.
        rc.Height = rc.Height - stringSize.Height * 3
        rc.Offset(0, stringSize.Height)

        ' Incremented after drawing so the next page shows the next number.
        hoja += 1

        Do While True
            ' Measured against the remaining body area, numchars receives how many characters of
            ' the entry fit there.
            stringSize = e.Graphics.MeasureString(stringToPrint(indice).text, stringToPrint(indice).font, rc.Size _
                                     , StringFormat.GenericTypographic, numchars, numlinesfilled)
            ' Whatever fits is drawn, then cut from the front of the entry's text, so a partly
            ' printed entry keeps only its remainder; the body area then moves down by the drawn
            ' height.
            If rc.Size.Height >= stringSize.Height Then
                e.Graphics.DrawString(stringToPrint(indice).text, stringToPrint(indice).font, Brushes.Black _
                                  , rc, StringFormat.GenericTypographic)
                stringToPrint(indice).text = stringToPrint(indice).text.Substring(numchars)
                rc.Height = rc.Height - stringSize.Height
                rc.Offset(0, stringSize.Height)
            End If
            ' Remaining text means the page is full: another page is requested and indice stays
            ' put, so the next call continues the same entry.
            If stringToPrint(indice).text.Length > 0 Then
                e.HasMorePages = True
                Exit Sub
            Else
                ' Once the last entry is empty, the job ends.
                If indice < stringToPrint.GetUpperBound(0) Then
                    indice += 1
                Else
                    e.HasMorePages = False
                    Exit Sub
                End If
            End If
        Loop
    End Sub
    '------------------------------------------------------------------------------------------
    Public Sub imprimirTexto(ByVal s() As printerString, ByVal docName As String)
        ' The dialog offers only whole-document printing, because the handler cannot start from an
        ' arbitrary page.
        Dim printDialog1 As PrintDialog = New PrintDialog()
        With printDialog1
            .Document = pd
            .AllowCurrentPage = False
            .AllowSelection = False
            .AllowSomePages = False

            ' State is replaced only when the user confirms. The handler reads
            ' stringToPrint(indice) without checking, so s must hold at least one entry.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                stringToPrint = s
                pd.PrinterSettings = .PrinterSettings
                ' Resetting here makes each job start at the first entry and page 1; pd.Print then
                ' raises PrintPage until HasMorePages is False.
                indice = 0
                hoja = 1
                pd.Print()
            End If
        End With
    End Sub
    '------------------------------------------------------------------------------------------
    Private Function fillSpaceRight(ByRef s As String, ByVal len As Integer) As String
        If s.Length < len Then
            s += Space(len - s.Length)
        End If
        Return s
    End Function
    '------------------------------------------------------------------------------------------
    Public Function imprimirDatosAbonado() As printerString()
        Dim strColl As New List(Of printerString)()
        Dim numChars As Integer = 16
        Dim i, j As Integer
        'Titulo
        strColl.Add(New printerString("ABONADO: " + abonadoSeleccionado.nombreCompleto _
                    , titleFont))
        strColl.Add(New printerString(" ", spaceFont))
        strColl.Add(New printerString(fillSpaceRight("ID:", numChars) + CStr(abonadoSeleccionado.id_abonado) _
                    , fixedFont))
        strColl.Add(New printerString(fillSpaceRight("Panel:", numChars) + panel.findPanelById(paneles, abonadoSeleccionado.id_panel).ToString _
                    , fixedFont))
        ' StrConv with ProperCase capitalises the first letter of each word of the configuration
        ' description.
        strColl.Add(New printerString(fillSpaceRight("Configuración:", numChars) + StrConv(configuracion.findConfiguracionById(configuraciones, abonadoSeleccionado.id_configuracion).descripcion, VbStrConv.ProperCase) _
                    , fixedFont))
        strColl.Add(New printerString(" ", spaceFont))
        'Direccion
        For i = 0 To abonadoSeleccionado.direccionCompleta.GetUpperBound(0)
            ' Only the first address line carries the label; later lines get 16 spaces so they
            ' align under the first value.
            If i = 0 Then
                strColl.Add(New printerString(fillSpaceRight("Dirección:", numChars) + abonadoSeleccionado.direccionCompleta(i), fixedFont, "", Space(numChars)))
            Else
                strColl.Add(New printerString(fillSpaceRight("", numChars) + abonadoSeleccionado.direccionCompleta(i), fixedFont, "", Space(numChars)))
            End If
        Next
        'Telefonos
        strColl.Add(New printerString(fillSpaceRight("Teléfono:", numChars) + abonadoSeleccionado.telefonos, fixedFont, "", Space(numChars)))
        strColl.Add(New printerString(" ", spaceFont))
        'Contactos
        strColl.Add(New printerString(fillSpaceRight("Contactos", numChars), importantFont, "", Space(numChars)))
        For j = 0 To abonadoSeleccionado.datosContactos.GetUpperBound(0)
            strColl.Add(New printerString(abonadoSeleccionado.datosContactos(j), fixedFont, "", Space(numChars)))
        Next
        strColl.Add(New printerString(" ", spaceFont))
        'Observaciones
        strColl.Add(New printerString(fillSpaceRight("Observaciones", numChars), importantFont, "", Space(numChars)))
        strColl.Add(New printerString(abonadoSeleccionado.observaciones, fixedFont, "", Space(numChars)))
        strColl.Add(New printerString(" ", spaceFont))
        ' Two trailing gap entries separate this block from whatever is printed after it.
        strColl.Add(New printerString(" ", spaceFont))
        Return strColl.ToArray
    End Function
    Public Function imprimirEventosAbonado() As printerString()
        Dim bs As New BindingSource
        Dim i, numChars As Integer
        Dim line As String
        ' bs is then read as DataRowView rows with orden, fecha, Evento, texto_parametro and
        ' parametro columns, so this call must leave it bound to such rows for the selected
        ' subscriber.
        Call preparaEventos(Nothing, Nothing, bs, abonadoSeleccionado)
        numChars = 20
        Dim strColl As New List(Of printerString)()
        'Titulo
        strColl.Add(New printerString("EVENTOS DEL ABONADO: " + abonadoSeleccionado.nombreCompleto _
                    , titleFont))
        For i = 0 To bs.Count - 1
            With CType(bs(i), DataRowView)
                line = ""
                ' Each line has the shape "(orden) date time hs - Evento (text value)" in the
                ' small fixed font.
                line = fillSpaceRight("(" & .Item("orden") & ") " _
                                      & Format(.Item("fecha"), "dd/MM/yyyy HH:mm") & "hs", numChars)
                line &= " - " & .Item("Evento")
                line &= " ("
                line &= .Item("texto_parametro").trim
                ' A separating space is added only when the parameter text is not blank, so "Zona"
                ' and 3 give "(Zona 3)", while an empty text gives "(3)".
                If .Item("texto_parametro").trim <> "" Then line &= " "
                line &= .Item("parametro")
                line &= ")"
                strColl.Add(New printerString(line, smallFixedFont))
            End With
        Next
        strColl.Add(New printerString(" ", spaceFont))
        strColl.Add(New printerString(" ", spaceFont))
        Return strColl.ToArray
    End Function
    ''' <summary>
    ''' Lists every section of panel with the values stored for it in configuracion.
    ''' preparaSecciones is called first with bs.
    ''' </summary>
    Public Function imprimirConfiguracion(ByRef configuracion As configuracion, ByRef panel As panel) As printerString()
        Dim bs As New BindingSource
        Dim numChars As Integer
        Call preparaSecciones(Nothing, Nothing, bs, panel, False, False)
        numChars = 6
        Dim strColl As New List(Of printerString)()
        Dim line As String
        'Titulo
        strColl.Add(New printerString("CONFIGURACION: " + configuracion.descripcion + ", PANEL " + panel.ToString _
                    , titleFont))
        ' Each section starts with a header entry such as "[007] description", using the id padded
        ' to three digits.
        For Each seccion As seccion In panel.secciones
            line = ""
            line = "[" + Format(seccion.id_seccion, "000") + "] " + seccion.descripcion
            strColl.Add(New printerString(line, smallFixedFont))
            If Not seccion Is Nothing Then
                ' Every item is on its own line, joined by vbCrLf into one entry, indented six
                ' spaces and numbered from 1. Values are looked up with the 1-based item number,
                ' while seccionItems is indexed from 0.
                Select Case seccion.tipo
                    ' This type always has eight items, and each stored value is translated into
                    ' its description from the section's value list.
                    Case 1
                        line = ""
                        For i As Integer = 0 To 7
                            Dim valor As configuracionValor = configuracionValor.findValorByPanelSeccionItem _
                                            (configuracion.configuracionValores, panel.id, seccion.id_seccion, i + 1)
                            If line <> "" Then line += vbCrLf
                            line += Space(numChars) + "(" + CStr(i + 1) + ") "
                            line += seccion.seccionItems(i).descripcion + " = "
                            If Not valor Is Nothing Then
                                line += seccionValor.findValorById(seccion.seccionValores, valor.valor).descripcion

                            End If
                        Next
                    Case 2
                        line = ""
                        For i As Integer = 0 To seccion.longitud - 1
                            Dim valor As configuracionValor = configuracionValor.findValorByPanelSeccionItem _
                                            (configuracion.configuracionValores, panel.id, seccion.id_seccion, i + 1)
                            If line <> "" Then line += vbCrLf
                            line += Space(numChars) + "(" + CStr(i + 1) + ") "
                            line += seccion.seccionItems(i).descripcion + " = "
                            If Not valor Is Nothing Then
                                ' A positive caracteres means the value is free text and is
                                ' printed as stored; otherwise the value list translates it.
                                If seccion.caracteres > 0 Then
                                    line += valor.valor
                                Else
                                    Try
                                        line += seccionValor.findValorById(seccion.seccionValores, valor.valor).descripcion
                                    Catch ex As Exception
                                        line += valor.valor
                                    End Try
                                End If
                            End If
                        Next
                    ' Raw values only, with one line per item up to longitud.
                    Case 3
                        line = ""
                        For i As Integer = 0 To seccion.longitud - 1
                            Dim valor As configuracionValor = configuracionValor.findValorByPanelSeccionItem _
                                            (configuracion.configuracionValores, panel.id, seccion.id_seccion, i + 1)
                            If line <> "" Then line += vbCrLf
                            line += Space(numChars) + "(" + CStr(i + 1) + ") "
                            line += seccion.seccionItems(i).descripcion + " = "
                            If Not valor Is Nothing Then line += valor.valor
                        Next
                    ' Single-value section: one line for item 1, and nothing printed when no value
                    ' is stored.
                    Case 4
                        line = ""
                        Dim valor As configuracionValor = configuracionValor.findValorByPanelSeccionItem _
                                            (configuracion.configuracionValores, panel.id, seccion.id_seccion, 1)
                        If Not valor Is Nothing Then
                            line = Space(numChars) + seccion.seccionItems(0).descripcion + " = " + valor.valor
                        End If
                    Case 5
                        line = ""
                        Dim valor As configuracionValor = configuracionValor.findValorByPanelSeccionItem _
                                            (configuracion.configuracionValores, panel.id, seccion.id_seccion, 1)
                        If Not valor Is Nothing Then
                            line = Space(numChars) + seccion.seccionItems(0).descripcion + " = " + valor.valor
                        End If
                End Select
                ' The whole multi-line block is one entry, so the PrintPage handler can split it
                ' across pages.
                strColl.Add(New printerString(line, smallFixedFont))
            End If
        Next
        strColl.Add(New printerString(" ", spaceFont))
        strColl.Add(New printerString(" ", spaceFont))
        Return strColl.ToArray
    End Function

End Module
End Namespace
