' A Windows Forms dialog that lists a collection of ODS measurements and lets the user append
' measurements loaded from .odm files, delete one, or open its properties dialog. The form stores
' the collection given to its constructor and adds to and removes from that same object.
' LVI_Selected is set on mouse down or double-click and is then read by the delete and properties
' handlers. Each row is a LviMed that carries its measurement and keeps its name column current.
Imports Dalnolix.MAINTraqODS.Entity

Public Class FormMediciones

    ''' <summary>
    ''' Row under the last mouse press or double-click. The delete and properties handlers cast it
    ''' to LviMed, and a press on empty space disables those commands.
    ''' </summary>
    Private LVI_Selected As Windows.Forms.ListViewItem
    Private MedicionesODS As ColeccionDeMedicionesODS

#Region "Forms Stuff"

    ''' <summary>
    ''' The button and the context menu item share this handler. Loaded measurements are appended
    ''' after any rows already in the list, never replacing them.
    ''' </summary>
    Private Sub B_Agregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Agregar.Click, CM_Agregar.Click
        Dim OFD As OpenFileDialog
        OFD = New OpenFileDialog
        OFD.Filter = "Archivo de mediciones MAINTraq ODS (*.odm)|*.odm"
        OFD.RestoreDirectory = True
        ' A fresh buffer on each load, so CargarMediciones fills only the measurements from the
        ' chosen file.
        Dim MedicionesBuff As New ColeccionDeMedicionesODS
        Dim result As ResultadoLectura
        If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            result = MAINTraqODS.Service.CargarMediciones(OFD.FileName, MedicionesBuff)
            Select Case result
                ' Each known failure shows its own message. Any other unlisted result exits
                ' without a message.
                Case ResultadoLectura.ArchivoMasNuevo
                    MsgBox("El archivo seleccionado corresponde a una nueva version de MAINTRAQ ODS." + _
                    vbNewLine + vbNewLine + "Instale la útlima versión disponible para abrirlo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
                    Exit Sub
                Case ResultadoLectura.ErrorArchivo
                    MsgBox("El archivo seleccionado no corresponde a MAINTraq ODS", MsgBoxStyle.Exclamation, "MAINTraq ODS")
                    Exit Sub
                Case ResultadoLectura.ErrorLectura
                    MsgBox("Se produjo un error al leer el archivo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
                    Exit Sub
                Case ResultadoLectura.Ok
                    ' SIGA
                Case Else
                    Exit Sub
            End Select
            ' Items are added only after Ok. Any other result exits first, so nothing from that
            ' file reaches the list or the collection.
            For Each med As MedicionODS In MedicionesBuff
                LV_Mediciones.Items.Add(New LviMed(med))
                MedicionesODS.Add(med)
            Next
            ' Scrolls to the last row, which is where the appended items end up.
            If LV_Mediciones.Items.Count > 0 Then
                LV_Mediciones.EnsureVisible(LV_Mediciones.Items.Count - 1)
            End If
        End If
    End Sub

    Private Sub B_Eliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Eliminar.Click, CM_Eliminar.Click
        ' This relies on MouseDown having set LVI_Selected. The commands that reach this handler
        ' are disabled whenever no row was hit.
        Dim Medicion As MedicionODS = DirectCast(LVI_Selected, LviMed).Medicion
        If MsgBox("Esta seguro que desea eliminar la medición """ + Medicion.Nombre + " """, MsgBoxStyle.YesNo, "MAINTraq ODS") = MsgBoxResult.Yes Then
            MedicionesODS.Remove(Medicion)
            LV_Mediciones.Items.Remove(LVI_Selected)
            ' Clearing the field and disabling all four commands keeps them from acting on the row
            ' that was just removed.
            LVI_Selected = Nothing
            B_Eliminar.Enabled = False
            B_Propiedades.Enabled = False
            CM_Eliminar.Enabled = False
            CM_Propiedades.Enabled = False
        End If
    End Sub
    Private Sub B_Propiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Propiedades.Click, CM_Propiedades.Click
        Dim Medicion As MedicionODS = DirectCast(LVI_Selected, LviMed).Medicion
        Dim FormPropiedades As New FormPropMedicion(Medicion)
        FormPropiedades.ShowDialog()
        ' Reselects the row once the modal properties dialog closes.
        LVI_Selected.Selected = True
    End Sub

    Private Sub LV_Mediciones_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LV_Mediciones.MouseDoubleClick
        ' GetItemAt returns Nothing over empty space, so the check below skips the dialog there.
        LVI_Selected = LV_Mediciones.GetItemAt(e.Location.X, e.Location.Y)
        If Not LVI_Selected Is Nothing Then
            Dim Medicion As MedicionODS = DirectCast(LVI_Selected, LviMed).Medicion
            Dim FormPropiedades As New FormPropMedicion(Medicion)
            FormPropiedades.ShowDialog()
            LVI_Selected.Selected = True
        End If
    End Sub

    Private Sub LV_Mediciones_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LV_Mediciones.MouseDown
        LVI_Selected = LV_Mediciones.GetItemAt(e.Location.X, e.Location.Y)
        If LVI_Selected Is Nothing Then
            B_Eliminar.Enabled = False
            B_Propiedades.Enabled = False
            CM_Eliminar.Enabled = False
            CM_Propiedades.Enabled = False
        Else
            B_Eliminar.Enabled = True
            CM_Eliminar.Enabled = True
            CM_Propiedades.Enabled = True
            B_Propiedades.Enabled = True
        End If

        ' The menu opens at the press point even over empty space, but its items were already
        ' enabled or disabled above.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CM.Show(LV_Mediciones, e.Location.X, e.Location.Y)
        End If
    End Sub

    Public Sub New(ByVal Mediciones As ColeccionDeMedicionesODS)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        MedicionesODS = Mediciones
        Dim Medicion As MedicionODS
        For Each Medicion In MedicionesODS
            LV_Mediciones.Items.Add(New LviMed(Medicion))
        Next
    End Sub

#End Region

    ''' <summary>
    ''' A ListViewItem that keeps its MedicionODS so the handlers can get it back by a cast.
    ''' </summary>
    Private Class LviMed
        Inherits Windows.Forms.ListViewItem

        Private WithEvents _Medicion As MedicionODS
        Public ReadOnly Property Medicion() As MedicionODS
            Get
                Return _Medicion
            End Get
        End Property

        ''' <summary>
        ''' When the measurement raises OnNombreChanges, the first column is reset to the current
        ''' name.
        ''' </summary>
        Private Sub _Medicion_OnNombreChanges(ByVal Medicion As MedicionODS) Handles _Medicion.OnNombreChanges
            Me.Text = Me.Medicion.Nombre
        End Sub

        Public Sub New(ByVal Medicion As MedicionODS)
            _Medicion = Medicion
            Me.ImageIndex = 0
            Me.Text = Medicion.Nombre
            ' The date column shows the short date, three spaces, then the 24-hour time plus "
            ' hs.", so 14:05 gives "…   14:05 hs.". The date and CPM columns are set only here and
            ' do not follow later changes.
            Me.SubItems.Add(Medicion.Fecha.ToShortDateString + "   " + Medicion.Fecha.ToString("HH:mm") + " hs.")
            Me.SubItems.Add(Medicion.CPM.ToString)
        End Sub
    End Class
End Class
