' Maintains the chart of accounts limited to GalteMex.Module1.REGISTRO_CUIT and
' CG_Module1.CG_EJERCICIO, shown either as a tree built from each account's parent link or as a
' sorted, searchable grid. The New, Modify and Delete buttons edit through the
' frmCG_Archivos_cuentas_grabar dialog and oCG_TABLA_CUENTAS inside a committed transaction, then
' patch only the view that is checked instead of reloading it. Checking a view's menu item runs
' its CheckedChanged handler, which rebuilds that view from the database. Tree nodes are keyed by
' the account's REGISTRO as text, and every tree lookup depends on that. The grid is bound through
' bsRegistros to dtRegistros, which rows are imported into or removed from after each save.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

Public Class frmCG_Archivos_cuentas

  ''' <summary>
  ''' Query text behind the grid; VistaTabla sets it.
  ''' </summary>
  Public sqlRegistros As String
  ''' <summary>
  ''' Backing table for the grid, keyed on REGISTRO. VistaTabla replaces it with a new table, and
  ''' NuevoVistaTabla and ModificarVistaTabla import single rows into it.
  ''' </summary>
  Public dtRegistros As New DataTable
  ''' <summary>
  ''' Kept for the life of the form so the grid binding, sort and txtBuscar filter act on whichever
  ''' dtRegistros is current.
  ''' </summary>
  Public bsRegistros As New BindingSource

  Private Sub frmCG_Archivos_cuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.WindowState = FormWindowState.Maximized

    ' If the item was unchecked, this raises VistaArbolToolStripMenuItem_CheckedChanged, which
    ' shows and fills the tree; the form has no other first load.
    VistaArbolToolStripMenuItem.Checked = True

  End Sub

  Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
    Dim frm As frmCG_Archivos_cuentas_grabar = My.Forms.frmCG_Archivos_cuentas_grabar

    ' 0 here, compared with the account's own REGISTRO in ModificarToolStripButton_Click, is the
    ' only thing that sets up the dialog differently for a new account.
    frm.REGISTRO = 0

    ' The selected node's Name is its REGISTRO, so the selected account is offered as the parent
    ' of the new one.
    If tv.SelectedNode IsNot Nothing Then
      Dim registro As Integer = Integer.Parse(tv.SelectedNode.Name)

      frm.txtCodigo_cuenta_superior.Text = GalteMex.oCG_TABLA_CUENTAS.SELECT_CODIGO(registro)
      frm.txtDescripcion_cuenta_superior.Text = GalteMex.oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(registro)
    End If

    frm.ShowDialog()

    If frm.CANCELADO = False Then
      Dim registro_cuenta_superior As Integer

      ' Integer.MinValue is the no-parent marker used across the form; PoblarArbol and
      ' NuevoVistaArbol read it as top level.
      If frm.txtCodigo_cuenta_superior.Text <> "" Then
        registro_cuenta_superior = GalteMex.oCG_TABLA_CUENTAS.REGISTRO(frm.txtCodigo_cuenta_superior.Text)
      Else
        registro_cuenta_superior = Integer.MinValue
      End If

      Dim CODIGO_CUENTA_AJUSTE As Integer
      If frm.txtCodigo_cuenta_ajuste.Text <> "" Then
        CODIGO_CUENTA_AJUSTE = GalteMex.oCG_TABLA_CUENTAS.SELECT_REGISTRO(frm.txtCodigo_cuenta_ajuste.Text)
      Else
        CODIGO_CUENTA_AJUSTE = Integer.MinValue
      End If

      ' The commit comes only after INSERT returns. If INSERT throws, the Using block closes the
      ' connection without committing, and SqlClient rolls the pending transaction back.
      Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
        cn.Open()

        Dim tr As SqlTransaction
        tr = cn.BeginTransaction()

        ' INSERT returns the new account's REGISTRO, which is the key for its tree node or grid
        ' row.
        Dim registro As Integer = GalteMex.oCG_TABLA_CUENTAS.INSERT(tr,
                                                             frm.txtCodigo.Text,
                                                             frm.txtDescripcion.Text,
                                                             frm.txtTipo.SelectedValue,
                                                             registro_cuenta_superior,
                                                             frm.chkImputable.Checked,
                                                             frm.txtTipo_valor.SelectedValue,
                                                             frm.chkAjuste_automatico.Checked,
                                                             CODIGO_CUENTA_AJUSTE,
                                                             Nothing)
        tr.Commit()

        ' Only the visible view is patched. The hidden one is rebuilt in full the next time its
        ' menu item is checked.
        If VistaArbolToolStripMenuItem.Checked Then
          NuevoVistaArbol(registro)
        Else
          NuevoVistaTabla(registro)
        End If
      End Using

      MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End If

    ' My.Forms returns a new instance once the default one is disposed, so the next New or Modify
    ' does not see text left in the dialog.
    frm.Dispose()
    frm = Nothing

  End Sub

  Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click
    Dim registro As Integer
    If VistaArbolToolStripMenuItem.Checked Then
      If tv.SelectedNode Is Nothing Then
        MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      Else
        registro = Integer.Parse(tv.SelectedNode.Name)
      End If
    Else
      ' The grid path resolves the code shown in dgcCodigo back to a REGISTRO.
      ' BorrarToolStripButton_Click reads dgcRegistro directly instead.
      If dg.CurrentRow Is Nothing Then
        Melrilia_Logger.Module1.MostrarError("Seleccione un registro.", "ARCHIVOS > CUENTAS > Borrar", "", Nothing)
        Exit Sub
      Else
        registro = oCG_TABLA_CUENTAS.REGISTRO(dg.CurrentRow.Cells("dgcCodigo").Value.ToString())
      End If
    End If

    GalteMex.oCG_TABLA_CUENTAS.SELECT_REGISTRO_CUENTA_SUPERIOR(registro)

    Dim frm As frmCG_Archivos_cuentas_grabar = My.Forms.frmCG_Archivos_cuentas_grabar
    ' Gives the dialog the account to load and edit.
    frm.REGISTRO = registro
    frm.ShowDialog()

    If frm.CANCELADO = False Then

      Dim registro_cuenta_superior As Integer

      If frm.txtCodigo_cuenta_superior.Text <> "" Then
        registro_cuenta_superior = GalteMex.oCG_TABLA_CUENTAS.REGISTRO(frm.txtCodigo_cuenta_superior.Text)
      Else
        registro_cuenta_superior = Integer.MinValue
      End If

      Dim CODIGO_CUENTA_AJUSTE As Integer
      If frm.txtCodigo_cuenta_ajuste.Text <> "" Then
        CODIGO_CUENTA_AJUSTE = GalteMex.oCG_TABLA_CUENTAS.SELECT_REGISTRO(frm.txtCodigo_cuenta_ajuste.Text)
      Else
        CODIGO_CUENTA_AJUSTE = Integer.MinValue
      End If

      Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
        cn.Open()

        Dim tr As SqlTransaction
        tr = cn.BeginTransaction()

        GalteMex.oCG_TABLA_CUENTAS.UPDATE(tr,
                               registro,
                            frm.txtCodigo.Text,
                            frm.txtDescripcion.Text,
                            frm.txtTipo.SelectedValue,
                            registro_cuenta_superior,
                            frm.chkImputable.Checked,
                            frm.txtTipo_valor.SelectedValue,
                            frm.chkAjuste_automatico.Checked,
                            CODIGO_CUENTA_AJUSTE
                            )
        tr.Commit()
      End Using

      ' Runs after the connection is closed. Both patch routines read the saved row back, so they
      ' see the committed values.
      If VistaArbolToolStripMenuItem.Checked Then
        ModificarVistaArbol(registro)
      Else
        ModificarVistaTabla(registro)
      End If

      MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End If

    frm.Dispose()
    frm = Nothing

  End Sub


  Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Reuses the Salir handler so Escape and the toolbar button close the form the same way.
  ''' </summary>
  Private Sub frmCG_Archivos_cuentas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    If (e.KeyCode = Keys.Escape) Then
      SalirToolStripButton_Click(sender, e)
    End If

  End Sub


  Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

    Dim registro As Integer
    If VistaArbolToolStripMenuItem.Checked Then

      If tv.SelectedNode Is Nothing Then
        MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If


      registro = Integer.Parse(tv.SelectedNode.Name)
    Else

      If dg.CurrentRow Is Nothing Then
        Melrilia_Logger.Module1.MostrarError("Seleccione un registro.", "ARCHIVOS > CUENTAS > Borrar", "", Nothing)
        Exit Sub
      End If
      ' The cell value is converted to Integer implicitly.
      registro = dg.CurrentRow.Cells("dgcRegistro").Value

    End If

    ' An account for which CUENTA_IMPUTADA is true cannot be deleted. The check runs before the
    ' confirmation, so the user is not asked first.
    If GalteMex.oCG_ASIENTOS_IMPUTACIONES.CUENTA_IMPUTADA(registro) Then
      Melrilia_Logger.Module1.MostrarError("La cuenta o una cuenta del grupo ya fue imputada.", "ARCHIVOS > CUENTAS > Borrar", "", Nothing)
      Exit Sub
    End If

    ' Button2 (No) is the default, so pressing Enter cancels the delete.
    If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
      Exit Sub
    End If


    Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
      cn.Open()

      Dim tr As SqlTransaction
      tr = cn.BeginTransaction()

      GalteMex.oCG_TABLA_CUENTAS.DELETE(tr, registro)

      tr.Commit()

    End Using

    ' Both helpers act on the selected node or current row, which is still the deleted account
    ' because no selection change happens in between.
    If VistaArbolToolStripMenuItem.Checked Then
      DeleteVistaArbol()
    Else
      DeleteVistaTabla()
    End If

    MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  Private Sub DeleteVistaArbol()
    ' Removing a TreeNode also removes all of its child nodes.
    tv.Nodes.Remove(tv.SelectedNode)
  End Sub

  Private Sub DeleteVistaTabla()
    ' Removing a bound row deletes the underlying DataRow. AcceptChanges then takes it out of
    ' dtRegistros instead of leaving it in the Deleted state.
    dg.Rows.Remove(dg.CurrentRow)
    dtRegistros.AcceptChanges()
  End Sub


  Private Sub ImportarPlanDeCuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarPlanDeCuentasToolStripMenuItem.Click
    ' Short.MinValue means no fiscal year has been chosen.
    If GalteMex.CG_Module1.CG_EJERCICIO = Short.MinValue Then
      Melrilia_Logger.Module1.MostrarError("No estabeción el Ejercicio.", "ARCHIVOS > CUENTAS", "", Nothing)
      Exit Sub
    End If

    ' Import is allowed only while SELECT_COUNT returns zero entries.
    If oCG_ASIENTOS.SELECT_COUNT <> 0 Then
      Melrilia_Logger.Module1.MostrarError("El ejercicio contiene asientos.", "ARCHIVOS > PLAN DE CUENTAS", "Esta operación está habilitada únicamente si no existen registros de asientos.", Nothing)
      Exit Sub
    End If

    ' Existing accounts are replaced only after the user confirms. No is the default answer.
    If oCG_TABLA_CUENTAS.SELECT_CANTIDAD_CUENTAS_EJERCICIO(CG_Module1.CG_EJERCICIO) <> 0 Then
      If MessageBox.Show("El plan de cuenta no está vacio. Si continúa se eliminarán todas las cuentas y seran reemplazadas." + vbCrLf + vbCrLf + "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
        Exit Sub
      End If
    End If

    Dim frm As frmArchivos_cuentas_importar = My.Forms.frmArchivos_cuentas_importar
    frm.ShowDialog()
    If Not frm.CANCELADO Then
      ' Short.Parse throws if txtEjercicio does not hold a whole number within the Short range.
      oCG_TABLA_CUENTAS.IMPORTAR_EJERCICIO_COPIA_COMPLETA(frm.REGISTRO_CUIT_PLAN_CUENTA, Short.Parse(frm.txtEjercicio.Text))

      ' The tree is always rebuilt, and the grid only when table view is checked, so both match
      ' the imported plan.
      PoblarArbol(Integer.MinValue)
      If VistaTablaToolStripMenuItem.Checked Then VistaTabla()
      tv.ExpandAll()

      If tv.Nodes.Count > 0 Then
        tv.SelectedNode = tv.Nodes(0)
      End If

      MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If

    frm.Dispose()
    frm = Nothing

  End Sub

  ''' <summary>
  ''' Selecting the first root means New in tree view proposes that root as the parent until the
  ''' user picks another node.
  ''' </summary>
  Private Sub IniciarVistaArbol()
    PoblarArbol(Integer.MinValue)
    tv.ExpandAll()

    If tv.Nodes.Count > 0 Then
      tv.SelectedNode = tv.Nodes(0)
    End If

  End Sub

  Private Sub VistaTabla()

    ' A new table each time drops rows imported earlier. bsRegistros is then pointed at it below.
    dtRegistros = New DataTable

    ' Two self-joins of CG_TABLA_CUENTAS, limited to the same REGISTRO_CUIT and EJERCICIO, supply
    ' the parent's code and the adjustment account's code. TEXTO_BUSCAR joins code, description
    ' and type description so the search box can filter on it.
    sqlRegistros = "
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
       WHERE CG_TABLA_CUENTAS.REGISTRO_CUIT = " & GalteMex.Module1.REGISTRO_CUIT & " AND CG_TABLA_CUENTAS.EJERCICIO = " & CG_Module1.CG_EJERCICIO

    Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
      Using da As New SqlDataAdapter(sqlRegistros, cn)
        ' Fill opens and closes the connection itself, so cn is never opened here.
        da.Fill(dtRegistros)

        ' The key on REGISTRO keeps one row per account when rows are later imported.
        dtRegistros.PrimaryKey = {dtRegistros.Columns("REGISTRO")}

        bsRegistros.DataSource = dtRegistros


        ' Sorting by CODIGO places imported rows in code order instead of at the end.
        bsRegistros.Sort = "CODIGO"

        ' Only the grid's designed columns are shown. dgcCodigo and dgcRegistro are read by name
        ' elsewhere in this form.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsRegistros

      End Using
    End Using

  End Sub

  ''' <summary>
  ''' Adds a single node for a freshly inserted account. Example: account 57 with parent 12 finds
  ''' node "12" at any depth, adds child "57" with text "code - description", and expands node 12. A
  ''' parent with no node in the tree makes the (0) index throw.
  ''' </summary>
  Private Sub NuevoVistaArbol(registro As Integer)

    Dim REGISTRO_CUENTA_SUPERIOR = GalteMex.oCG_TABLA_CUENTAS.SELECT_REGISTRO_CUENTA_SUPERIOR(registro)

    If REGISTRO_CUENTA_SUPERIOR <> Integer.MinValue Then
      Dim tvn As TreeNode = tv.Nodes.Find(REGISTRO_CUENTA_SUPERIOR.ToString(), True)(0)
      tvn.Nodes.Add(registro.ToString(), GalteMex.oCG_TABLA_CUENTAS.SELECT_CODIGO(registro) + " - " + GalteMex.oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(registro))
      tvn.Expand()
    Else
      tv.Nodes.Add(registro.ToString(), GalteMex.oCG_TABLA_CUENTAS.SELECT_CODIGO(registro) + " - " + GalteMex.oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(registro))
    End If

  End Sub

  ''' <summary>
  ''' The old node is removed first because the edit may have moved the account to another parent.
  ''' Rebuilding the new parent's children from the database recreates the account together with its
  ''' subtree, and the account is then selected again.
  ''' </summary>
  Private Sub ModificarVistaArbol(registro As Integer)
    tv.Nodes.Remove(tv.SelectedNode)

    Dim REGISTRO_CUENTA_SUPERIOR = GalteMex.oCG_TABLA_CUENTAS.SELECT_REGISTRO_CUENTA_SUPERIOR(registro)

    PoblarArbol(REGISTRO_CUENTA_SUPERIOR)

    If REGISTRO_CUENTA_SUPERIOR <> Integer.MinValue Then
      Dim tvn As TreeNode = tv.Nodes.Find(REGISTRO_CUENTA_SUPERIOR.ToString(), True)(0)

      tvn.ExpandAll()
    Else
      tv.ExpandAll()
    End If

    tv.SelectedNode = tv.Nodes.Find(registro.ToString(), True)(0)

  End Sub

  ''' <summary>
  ''' Builds the tree depth-first with one query per account. With MinValue it clears everything and
  ''' loads the rows whose parent IS NULL. Otherwise it clears and reloads the children of the
  ''' existing node with that key. Each added node recurses on its own REGISTRO, so a node always
  ''' exists before its children are looked up.
  ''' </summary>
  Private Sub PoblarArbol(registro_codigo_superior As Integer)

    ' Each recursion level opens its own connection while the caller's reader is still open. A
    ' tree four levels deep holds four connections at once.
    Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
      cn.Open()

      Dim sqlHijos As String

      If registro_codigo_superior <> Integer.MinValue Then
        sqlHijos = "SELECT REGISTRO, CODIGO, DESCRIPCION " _
                      & "FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT =  " & GalteMex.Module1.REGISTRO_CUIT & " AND EJERCICIO = " & CG_Module1.CG_EJERCICIO & " AND REGISTRO_CUENTA_SUPERIOR = " & registro_codigo_superior & " ORDER BY CODIGO"
      Else
        sqlHijos = "SELECT REGISTRO, CODIGO, DESCRIPCION " _
                      & "FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT =  " & GalteMex.Module1.REGISTRO_CUIT & " AND EJERCICIO = " & CG_Module1.CG_EJERCICIO & " AND REGISTRO_CUENTA_SUPERIOR IS NULL ORDER BY CODIGO"
      End If

      If registro_codigo_superior <> Integer.MinValue Then
        ' Clearing first stops a repeated call from duplicating children.
        tv.Nodes.Find(registro_codigo_superior.ToString(), True)(0).Nodes.Clear()
      Else
        tv.Nodes.Clear()
      End If

      Using cmdHijos As New SqlCommand(sqlHijos, cn)
        Dim drHijos As SqlDataReader
        drHijos = cmdHijos.ExecuteReader()

        While drHijos.Read()

          If registro_codigo_superior = Integer.MinValue Then
            tv.Nodes.Add(drHijos("registro").ToString(), drHijos("codigo").ToString() + " - " + drHijos("descripcion").ToString())
          Else
            tv.Nodes.Find(registro_codigo_superior.ToString(), True)(0).Nodes.Add(drHijos("registro").ToString(), drHijos("codigo").ToString() + " - " + drHijos("descripcion").ToString())
          End If

          ' The column value is converted implicitly to the Integer parameter.
          PoblarArbol(drHijos("registro"))

        End While

      End Using

    End Using
  End Sub


  ''' <summary>
  ''' Fetches one account with the same joined columns as VistaTabla, using parameters, and imports
  ''' it into dtRegistros. The sorted BindingSource then shows it in code order, and its position is
  ''' moved to the new account. dt.Rows(0) throws if the query returns no row.
  ''' </summary>
  Private Sub NuevoVistaTabla(registro As Integer)
    Dim sqlDt As String

    sqlDt = "
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
       WHERE CG_TABLA_CUENTAS.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = @EJERCICIO AND CG_TABLA_CUENTAS.REGISTRO = @REGISTRO"

    Using da As New SqlDataAdapter(sqlDt, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)


      da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
      da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", GalteMex.CG_Module1.CG_EJERCICIO)
      da.SelectCommand.Parameters.AddWithValue("@REGISTRO", registro)

      Dim dt As New DataTable
      da.Fill(dt)

      dtRegistros.ImportRow(dt.Rows(0))

      bsRegistros.Position = bsRegistros.Find("REGISTRO", registro)


    End Using
  End Sub


  ''' <summary>
  ''' Removes the edited account's current row and reads it back with its joins. Joined columns such
  ''' as the parent code and type description then reflect the edit.
  ''' </summary>
  Private Sub ModificarVistaTabla(registro As Integer)
    dg.Rows.Remove(dg.CurrentRow)
    ' Accepting the delete first clears the old row from dtRegistros before the new copy with the
    ' same REGISTRO is imported.
    dtRegistros.AcceptChanges()

    Dim sqlDt As String

    sqlDt = "
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
       WHERE CG_TABLA_CUENTAS.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = @EJERCICIO AND CG_TABLA_CUENTAS.REGISTRO = @REGISTRO"

    Using da As New SqlDataAdapter(sqlDt, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)


      da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
      da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", GalteMex.CG_Module1.CG_EJERCICIO)
      da.SelectCommand.Parameters.AddWithValue("@REGISTRO", registro)

      Dim dt As New DataTable
      da.Fill(dt)

      dtRegistros.ImportRow(dt.Rows(0))

      bsRegistros.Position = bsRegistros.Find("REGISTRO", registro)


    End Using
  End Sub

  Private Sub VistaTablaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaTablaToolStripMenuItem.Click
    ' Only the item that changes to Checked rebuilds its view through CheckedChanged. Clicking the
    ' item that is already checked changes nothing, so it does not reload.
    VistaArbolToolStripMenuItem.Checked = False
    VistaTablaToolStripMenuItem.Checked = True
    Panel1.Visible = True
  End Sub

  Private Sub VistaArbolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaArbolToolStripMenuItem.Click
    VistaArbolToolStripMenuItem.Checked = True
    VistaTablaToolStripMenuItem.Checked = False
    Panel1.Visible = False
  End Sub

  Private Sub VistaArbolToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles VistaArbolToolStripMenuItem.CheckedChanged
    If VistaArbolToolStripMenuItem.Checked = True Then
      tv.Visible = True
      dg.Visible = False

      Cursor = Cursors.WaitCursor
      IniciarVistaArbol()
      Cursor = Cursors.Default

    End If
  End Sub

  Private Sub VistaTablaToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles VistaTablaToolStripMenuItem.CheckedChanged
    If VistaTablaToolStripMenuItem.Checked = True Then
      tv.Visible = False
      dg.Visible = True

      Cursor = Cursors.WaitCursor
      VistaTabla()
      Cursor = Cursors.Default
    End If

  End Sub

  Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
    Dim StrFilter As String

    ' Brackets around [, ], * and % make DataView LIKE treat them as literal text, and doubled
    ' quotes keep the string literal intact. Example: typing 10% gives TEXTO_BUSCAR LIKE
    ' '%10[%]%'.
    StrFilter = "TEXTO_BUSCAR LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtBuscar.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"

    bsRegistros.Filter = StrFilter
  End Sub

  Private Sub txtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress
    KeyPressed(e, KeyPressedEnum.Mayusculas)
  End Sub

End Class
