<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVTIndice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Almacenes")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Naves")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zonas")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Anaqueles")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tipos de documento")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configurar", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Departamentos")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Familias")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Marcas")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Presentaciones")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tipos de merma")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Catálogos", New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11})
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Membretes")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Leyendas")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cotizadores")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cajas")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Politicas")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cajas", New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17})
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Categorías")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sub categorías")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Productos y servicios")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Servicios", New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuración")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Calendario de ofertas")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ofertas", New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24})
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Compras")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ventas")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes", New System.Windows.Forms.TreeNode() {TreeNode26, TreeNode27})
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Compras")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ventas")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Estadisticas", New System.Windows.Forms.TreeNode() {TreeNode29, TreeNode30})
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cerrar sesión")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Salir")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Almacenes", New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode12, TreeNode18, TreeNode22, TreeNode25, TreeNode28, TreeNode31, TreeNode32, TreeNode33})
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Compras")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Subdivision de Producto")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Transferencia de producto")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mermas")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Conversion de unidad de medida")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Notas de crédito")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kit de productos")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Existencias por compra")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Existencias por venta")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Existencias por producto")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes", New System.Windows.Forms.TreeNode() {TreeNode42, TreeNode43, TreeNode44})
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Estadisticas")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Compras", New System.Windows.Forms.TreeNode() {TreeNode35, TreeNode36, TreeNode37, TreeNode38, TreeNode39, TreeNode40, TreeNode41, TreeNode45, TreeNode46})
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Porcentajes generales")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Impuestos aplicables")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Porcentajes generales", New System.Windows.Forms.TreeNode() {TreeNode48, TreeNode49})
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Catálogo")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Marcas")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Presentaciones")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Unidades de medida SAT")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Colores")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tallas")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Página Web")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Productos", New System.Windows.Forms.TreeNode() {TreeNode51, TreeNode52, TreeNode53, TreeNode54, TreeNode55, TreeNode56, TreeNode57})
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mermas")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Productos")
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Listas de precios")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Desplazamiento")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kardex")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Existencias")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes", New System.Windows.Forms.TreeNode() {TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64})
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Inventarios")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aplicar inventario")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Movimientos generados")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Resultados")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Inventarios", New System.Windows.Forms.TreeNode() {TreeNode66, TreeNode67, TreeNode68, TreeNode69})
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Estadisticas")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Productos", New System.Windows.Forms.TreeNode() {TreeNode50, TreeNode58, TreeNode59, TreeNode65, TreeNode70, TreeNode71})
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cotizar")
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reimprimir cotizaciones")
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Operar caja")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Corte de caja")
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reimprimir ventas")
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cancelar ventas")
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cerrar caja")
        Dim TreeNode80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cambiar productos de una venta")
        Dim TreeNode81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Devolucion")
        Dim TreeNode82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Membrete y leyenda")
        Dim TreeNode83 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes de notas de crédito")
        Dim TreeNode84 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Devoluciones", New System.Windows.Forms.TreeNode() {TreeNode80, TreeNode81, TreeNode82, TreeNode83})
        Dim TreeNode85 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Abonar crédito")
        Dim TreeNode86 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reporte de abonos a crédito")
        Dim TreeNode87 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Abonar a creditos", New System.Windows.Forms.TreeNode() {TreeNode85, TreeNode86})
        Dim TreeNode88 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pago de servicios")
        Dim TreeNode89 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reporte de pago de servicios")
        Dim TreeNode90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pagar servicios", New System.Windows.Forms.TreeNode() {TreeNode88, TreeNode89})
        Dim TreeNode91 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Detalle de movimientos")
        Dim TreeNode92 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Resumen de movimientos")
        Dim TreeNode93 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General de ventas")
        Dim TreeNode94 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Metodo y forma de pago")
        Dim TreeNode95 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Utilidad por ventas")
        Dim TreeNode96 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comisión por ventas")
        Dim TreeNode97 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Producto con sobre venta")
        Dim TreeNode98 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Existencias por venta")
        Dim TreeNode99 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes", New System.Windows.Forms.TreeNode() {TreeNode91, TreeNode92, TreeNode93, TreeNode94, TreeNode95, TreeNode96, TreeNode97, TreeNode98})
        Dim TreeNode100 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ventas diarias por producto")
        Dim TreeNode101 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ventas mensuales por producto")
        Dim TreeNode102 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Compra venta utilidad diaria")
        Dim TreeNode103 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Estadisticas", New System.Windows.Forms.TreeNode() {TreeNode100, TreeNode101, TreeNode102})
        Dim TreeNode104 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ventas", New System.Windows.Forms.TreeNode() {TreeNode73, TreeNode74, TreeNode75, TreeNode76, TreeNode77, TreeNode78, TreeNode79, TreeNode84, TreeNode87, TreeNode90, TreeNode99, TreeNode103})
        Dim TreeNode105 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturar ticket")
        Dim TreeNode106 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Factura global")
        Dim TreeNode107 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturar intereses y gastos")
        Dim TreeNode108 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cancelar factura")
        Dim TreeNode109 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cancelar factura global")
        Dim TreeNode110 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cancelar intereses y gastos")
        Dim TreeNode111 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reimprimir factura")
        Dim TreeNode112 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturas emitidas")
        Dim TreeNode113 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturas canceladas")
        Dim TreeNode114 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes de facturacion", New System.Windows.Forms.TreeNode() {TreeNode112, TreeNode113})
        Dim TreeNode115 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturas PUE")
        Dim TreeNode116 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturas PPD")
        Dim TreeNode117 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cancelaciones")
        Dim TreeNode118 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturas globales")
        Dim TreeNode119 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturas intereses y gastos")
        Dim TreeNode120 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cargar/Descargar", New System.Windows.Forms.TreeNode() {TreeNode115, TreeNode116, TreeNode117, TreeNode118, TreeNode119})
        Dim TreeNode121 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Facturas", New System.Windows.Forms.TreeNode() {TreeNode105, TreeNode106, TreeNode107, TreeNode108, TreeNode109, TreeNode110, TreeNode111, TreeNode114, TreeNode120})
        Dim TreeNode122 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Catálogo")
        Dim TreeNode123 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cuentas por pagar")
        Dim TreeNode124 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pagos diarios")
        Dim TreeNode125 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pedidos")
        Dim TreeNode126 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Devoluciones a proveedor")
        Dim TreeNode127 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Notas de crédito")
        Dim TreeNode128 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reporte de compras")
        Dim TreeNode129 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Proveedores", New System.Windows.Forms.TreeNode() {TreeNode122, TreeNode123, TreeNode124, TreeNode125, TreeNode126, TreeNode127, TreeNode128})
        Dim TreeNode130 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Catálogo")
        Dim TreeNode131 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Grupos o empresas")
        Dim TreeNode132 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sub clientes")
        Dim TreeNode133 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cuentas por cobrar")
        Dim TreeNode134 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cobranza diaria")
        Dim TreeNode135 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Estado de cuenta")
        Dim TreeNode136 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes")
        Dim TreeNode137 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Clientes", New System.Windows.Forms.TreeNode() {TreeNode130, TreeNode131, TreeNode132, TreeNode133, TreeNode134, TreeNode135, TreeNode136})
        Dim TreeNode138 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Carta porte")
        Dim TreeNode139 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes")
        Dim TreeNode140 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Transportistas", New System.Windows.Forms.TreeNode() {TreeNode138, TreeNode139})
        Dim TreeNode141 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Catalogo SAT")
        Dim TreeNode142 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tipos de moneda SAT")
        Dim TreeNode143 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SPEI")
        Dim TreeNode144 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reportes")
        Dim TreeNode145 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bancos", New System.Windows.Forms.TreeNode() {TreeNode141, TreeNode142, TreeNode143, TreeNode144})
        Dim TreeNode146 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Terceros", New System.Windows.Forms.TreeNode() {TreeNode129, TreeNode137, TreeNode140, TreeNode145})
        Dim TreeNode147 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Grupos")
        Dim TreeNode148 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tipos de empleado")
        Dim TreeNode149 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nivel de escalafón")
        Dim TreeNode150 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Horarios")
        Dim TreeNode151 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Plazas")
        Dim TreeNode152 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Percepciones")
        Dim TreeNode153 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deducciones")
        Dim TreeNode154 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Empleados")
        Dim TreeNode155 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Catálogos", New System.Windows.Forms.TreeNode() {TreeNode147, TreeNode148, TreeNode149, TreeNode150, TreeNode151, TreeNode152, TreeNode153, TreeNode154})
        Dim TreeNode156 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Control de ingreso")
        Dim TreeNode157 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bitacora entradas y salidas")
        Dim TreeNode158 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Personal", New System.Windows.Forms.TreeNode() {TreeNode155, TreeNode156, TreeNode157})
        Dim TreeNode159 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configura generador")
        Dim TreeNode160 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Captura nivel 1")
        Dim TreeNode161 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Captura nivel 2")
        Dim TreeNode162 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Captura nivel 3")
        Dim TreeNode163 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Captura nivel 4")
        Dim TreeNode164 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Captura nivel 5")
        Dim TreeNode165 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Captura nivel 6")
        Dim TreeNode166 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configura generador de códigos", New System.Windows.Forms.TreeNode() {TreeNode159, TreeNode160, TreeNode161, TreeNode162, TreeNode163, TreeNode164, TreeNode165})
        Dim TreeNode167 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Generador de códigos")
        Dim TreeNode168 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Generar token")
        Dim TreeNode169 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Actualizar XMLs")
        Dim TreeNode170 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configurar acceso al sistema")
        Dim TreeNode171 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Barra de herramientas")
        Dim TreeNode172 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Barra de estado")
        Dim TreeNode173 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ver", New System.Windows.Forms.TreeNode() {TreeNode171, TreeNode172})
        Dim TreeNode174 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cascada")
        Dim TreeNode175 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Horizontal")
        Dim TreeNode176 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Vertical")
        Dim TreeNode177 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cerrar todo")
        Dim TreeNode178 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ventanas", New System.Windows.Forms.TreeNode() {TreeNode174, TreeNode175, TreeNode176, TreeNode177})
        Dim TreeNode179 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Seleccionar tapiz")
        Dim TreeNode180 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configurar este equipo")
        Dim TreeNode181 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configurar equipo", New System.Windows.Forms.TreeNode() {TreeNode179, TreeNode180})
        Dim TreeNode182 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Herramientas", New System.Windows.Forms.TreeNode() {TreeNode166, TreeNode167, TreeNode168, TreeNode169, TreeNode170, TreeNode173, TreeNode178, TreeNode181})
        Dim TreeNode183 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aula virtual")
        Dim TreeNode184 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SyraLor")
        Dim TreeNode185 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ayuda", New System.Windows.Forms.TreeNode() {TreeNode183, TreeNode184})
        Dim TreeNode186 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AVI7", New System.Windows.Forms.TreeNode() {TreeNode34, TreeNode47, TreeNode72, TreeNode104, TreeNode121, TreeNode146, TreeNode158, TreeNode182, TreeNode185})
        Dim TreeNode187 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Significan los iconos del sistema")
        Dim TreeNode188 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Que", New System.Windows.Forms.TreeNode() {TreeNode187})
        Dim TreeNode189 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Renovar licencia AVI7")
        Dim TreeNode190 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cómo", New System.Windows.Forms.TreeNode() {TreeNode189})
        Dim TreeNode191 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AVI7", New System.Windows.Forms.TreeNode() {TreeNode188, TreeNode190})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVTIndice))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblTituloIM = New System.Windows.Forms.Label()
        Me.tvIndiceMenu = New System.Windows.Forms.TreeView()
        Me.lblIndiceTema = New System.Windows.Forms.Label()
        Me.tvIndiceTema = New System.Windows.Forms.TreeView()
        Me.lblInstrucciones = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslConVideoTutorial = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslSeparador = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslSinVideoTutorial = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 29)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblTituloIM)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvIndiceMenu)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblIndiceTema)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tvIndiceTema)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 394)
        Me.SplitContainer1.SplitterDistance = 399
        Me.SplitContainer1.TabIndex = 1
        '
        'lblTituloIM
        '
        Me.lblTituloIM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTituloIM.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTituloIM.Location = New System.Drawing.Point(0, 0)
        Me.lblTituloIM.Name = "lblTituloIM"
        Me.lblTituloIM.Size = New System.Drawing.Size(399, 21)
        Me.lblTituloIM.TabIndex = 2
        Me.lblTituloIM.Text = "Indice Menú"
        Me.lblTituloIM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tvIndiceMenu
        '
        Me.tvIndiceMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvIndiceMenu.BackColor = System.Drawing.Color.Black
        Me.tvIndiceMenu.ForeColor = System.Drawing.Color.White
        Me.tvIndiceMenu.FullRowSelect = True
        Me.tvIndiceMenu.Location = New System.Drawing.Point(0, 24)
        Me.tvIndiceMenu.Name = "tvIndiceMenu"
        TreeNode1.ForeColor = System.Drawing.Color.Yellow
        TreeNode1.Name = "ndoCRUDAlmacenes"
        TreeNode1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode1.Tag = "AVI7CRUDAlmacenes"
        TreeNode1.Text = "Almacenes"
        TreeNode2.ForeColor = System.Drawing.Color.Yellow
        TreeNode2.Name = "ndoCRUDNaves"
        TreeNode2.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode2.Tag = "AVI7CRUDNaves"
        TreeNode2.Text = "Naves"
        TreeNode3.ForeColor = System.Drawing.Color.Yellow
        TreeNode3.Name = "ndoCRUDZonas"
        TreeNode3.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode3.Tag = "AVI7CRUDZonas"
        TreeNode3.Text = "Zonas"
        TreeNode4.ForeColor = System.Drawing.Color.Yellow
        TreeNode4.Name = "ndoCRUDAnaqueles"
        TreeNode4.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode4.Tag = "AVI7CRUDAnaqueles"
        TreeNode4.Text = "Anaqueles"
        TreeNode5.ForeColor = System.Drawing.Color.Yellow
        TreeNode5.Name = "ndoCRUDTiposDeDocumento"
        TreeNode5.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode5.Tag = "AVI7ConsTiposDeDocumento"
        TreeNode5.Text = "Tipos de documento"
        TreeNode6.ForeColor = System.Drawing.Color.Yellow
        TreeNode6.Name = "ndoConfigurar"
        TreeNode6.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode6.Tag = "AVI7AlmacenajeNZA"
        TreeNode6.Text = "Configurar"
        TreeNode7.ForeColor = System.Drawing.Color.Yellow
        TreeNode7.Name = "ndoDepartamentos"
        TreeNode7.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode7.Tag = "AVI7CRUDDepartamentos"
        TreeNode7.Text = "Departamentos"
        TreeNode8.ForeColor = System.Drawing.Color.Yellow
        TreeNode8.Name = "ndoFamilias"
        TreeNode8.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode8.Tag = "AVI7CRUDFamilias"
        TreeNode8.Text = "Familias"
        TreeNode9.ForeColor = System.Drawing.Color.Yellow
        TreeNode9.Name = "ndoMarcas"
        TreeNode9.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode9.Tag = "AVI7CRUDMarcas"
        TreeNode9.Text = "Marcas"
        TreeNode10.ForeColor = System.Drawing.Color.Yellow
        TreeNode10.Name = "ndoPresentaciones"
        TreeNode10.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode10.Tag = "AVI7CRUDPresentaciones"
        TreeNode10.Text = "Presentaciones"
        TreeNode11.ForeColor = System.Drawing.Color.Yellow
        TreeNode11.Name = "ndoTiposDeMerma"
        TreeNode11.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode11.Tag = "AVI7CRUDMermas"
        TreeNode11.Text = "Tipos de merma"
        TreeNode12.ForeColor = System.Drawing.Color.Yellow
        TreeNode12.Name = "ndoCatalogos"
        TreeNode12.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode12.Tag = "AVI7DistribucionInterna"
        TreeNode12.Text = "Catálogos"
        TreeNode13.ForeColor = System.Drawing.Color.Yellow
        TreeNode13.Name = "ndoMembretes"
        TreeNode13.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode13.Tag = "AVI7CRUDMembretes"
        TreeNode13.Text = "Membretes"
        TreeNode14.ForeColor = System.Drawing.Color.Yellow
        TreeNode14.Name = "ndoLeyendas"
        TreeNode14.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode14.Tag = "AVI7CRUDLeyendas"
        TreeNode14.Text = "Leyendas"
        TreeNode15.ForeColor = System.Drawing.Color.Yellow
        TreeNode15.Name = "ndoCotizaciones"
        TreeNode15.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode15.Tag = "AVI7CRUDCotizadores"
        TreeNode15.Text = "Cotizadores"
        TreeNode16.ForeColor = System.Drawing.Color.Yellow
        TreeNode16.Name = "ndoCajas"
        TreeNode16.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode16.Tag = "AVI7CRUDCajas"
        TreeNode16.Text = "Cajas"
        TreeNode17.ForeColor = System.Drawing.Color.Yellow
        TreeNode17.Name = "ndoPoliticas"
        TreeNode17.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode17.Tag = "AVI7CRUDPoliticas"
        TreeNode17.Text = "Politicas"
        TreeNode18.ForeColor = System.Drawing.Color.Yellow
        TreeNode18.Name = "ndoCajas"
        TreeNode18.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode18.Tag = "AVI7CajasMLCC"
        TreeNode18.Text = "Cajas"
        TreeNode19.ForeColor = System.Drawing.Color.Yellow
        TreeNode19.Name = "ndoCategorias"
        TreeNode19.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode19.Tag = "AVI7CRUDCategorias"
        TreeNode19.Text = "Categorías"
        TreeNode20.ForeColor = System.Drawing.Color.Yellow
        TreeNode20.Name = "ndoSubCategorias"
        TreeNode20.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode20.Tag = "AVI7CRUDSubcategorias"
        TreeNode20.Text = "Sub categorías"
        TreeNode21.ForeColor = System.Drawing.Color.Yellow
        TreeNode21.Name = "ndoProductosYServicios"
        TreeNode21.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode21.Tag = "AVI7CRUDProductosYServicios"
        TreeNode21.Text = "Productos y servicios"
        TreeNode22.ForeColor = System.Drawing.Color.Yellow
        TreeNode22.Name = "ndoServicios"
        TreeNode22.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode22.Tag = "AVI7ProductosYServicios"
        TreeNode22.Text = "Servicios"
        TreeNode23.ForeColor = System.Drawing.Color.Yellow
        TreeNode23.Name = "ndoConfiguracion"
        TreeNode23.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode23.Tag = "AVI7CRUDOfertas"
        TreeNode23.Text = "Configuración"
        TreeNode24.ForeColor = System.Drawing.Color.Yellow
        TreeNode24.Name = "ndoCalendarioDeOfertas"
        TreeNode24.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode24.Tag = "AVI7CalendarioDeOfertas"
        TreeNode24.Text = "Calendario de ofertas"
        TreeNode25.ForeColor = System.Drawing.Color.Yellow
        TreeNode25.Name = "ndoOfertas"
        TreeNode25.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode25.Tag = "AVI7Ofertas"
        TreeNode25.Text = "Ofertas"
        TreeNode26.Name = "ndoCompras"
        TreeNode26.Text = "Compras"
        TreeNode27.Name = "ndoVentas"
        TreeNode27.Text = "Ventas"
        TreeNode28.Name = "ndoReportes"
        TreeNode28.Text = "Reportes"
        TreeNode29.Name = "ndoCompras"
        TreeNode29.Text = "Compras"
        TreeNode30.Name = "ndoVentas"
        TreeNode30.Text = "Ventas"
        TreeNode31.Name = "ndoEstadisticas"
        TreeNode31.Text = "Estadisticas"
        TreeNode32.Name = "ndoCerrarSesion"
        TreeNode32.Text = "Cerrar sesión"
        TreeNode33.Name = "ndoSalir"
        TreeNode33.Text = "Salir"
        TreeNode34.ForeColor = System.Drawing.Color.Yellow
        TreeNode34.Name = "ndoAlmacenes"
        TreeNode34.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode34.Tag = "AVI7AlmacenajeNZA"
        TreeNode34.Text = "Almacenes"
        TreeNode35.ForeColor = System.Drawing.Color.Yellow
        TreeNode35.Name = "ndoCompras"
        TreeNode35.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode35.Tag = "AVI7CRUDCompras"
        TreeNode35.Text = "Compras"
        TreeNode36.Name = "ndoSubdivisionDeProducto"
        TreeNode36.Text = "Subdivision de Producto"
        TreeNode37.Name = "ndoTransferenciaDeProducto"
        TreeNode37.Text = "Transferencia de producto"
        TreeNode38.ForeColor = System.Drawing.Color.Yellow
        TreeNode38.Name = "ndoMermas"
        TreeNode38.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode38.Tag = "AVI7CRUDMermas"
        TreeNode38.Text = "Mermas"
        TreeNode39.Name = "ndoConversionDeUnidadDeMedida"
        TreeNode39.Text = "Conversion de unidad de medida"
        TreeNode40.Name = "ndoNotasDeCredito"
        TreeNode40.Text = "Notas de crédito"
        TreeNode41.Name = "ndoKitDeProductos"
        TreeNode41.Text = "Kit de productos"
        TreeNode42.Name = "ndoExistenciasPorCompra"
        TreeNode42.Text = "Existencias por compra"
        TreeNode43.Name = "ndoExistenciasPorVenta"
        TreeNode43.Text = "Existencias por venta"
        TreeNode44.Name = "ndoExistenciasPorProducto"
        TreeNode44.Text = "Existencias por producto"
        TreeNode45.Name = "ndoReportes"
        TreeNode45.Text = "Reportes"
        TreeNode46.Name = "ndoEstadisticas"
        TreeNode46.Text = "Estadisticas"
        TreeNode47.ForeColor = System.Drawing.Color.Yellow
        TreeNode47.Name = "ndoCompras"
        TreeNode47.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode47.Tag = "AVI7Compras"
        TreeNode47.Text = "Compras"
        TreeNode48.Name = "ndoPorcentajesGenerales"
        TreeNode48.Text = "Porcentajes generales"
        TreeNode49.Name = "ndoImpuestosAplicables"
        TreeNode49.Text = "Impuestos aplicables"
        TreeNode50.Name = "ndoPorcentajesGenerales"
        TreeNode50.Text = "Porcentajes generales"
        TreeNode51.Name = "ndoCatalogo"
        TreeNode51.Text = "Catálogo"
        TreeNode52.ForeColor = System.Drawing.Color.Yellow
        TreeNode52.Name = "ndoMarcas"
        TreeNode52.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode52.Tag = "AVI7CRUDMarcas"
        TreeNode52.Text = "Marcas"
        TreeNode53.ForeColor = System.Drawing.Color.Yellow
        TreeNode53.Name = "ndoPresentaciones"
        TreeNode53.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode53.Tag = "AVI7CRUDPresentaciones"
        TreeNode53.Text = "Presentaciones"
        TreeNode54.Name = "ndoUnidadesDeMedidaSAT"
        TreeNode54.Text = "Unidades de medida SAT"
        TreeNode55.Name = "ndoColores"
        TreeNode55.Text = "Colores"
        TreeNode56.Name = "ndoTallas"
        TreeNode56.Text = "Tallas"
        TreeNode57.Name = "ndoPaginaWeb"
        TreeNode57.Text = "Página Web"
        TreeNode58.Name = "ndoProductos"
        TreeNode58.Text = "Productos"
        TreeNode59.ForeColor = System.Drawing.Color.Yellow
        TreeNode59.Name = "ndoMermas"
        TreeNode59.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode59.Tag = "AVI7CRUDMermas"
        TreeNode59.Text = "Mermas"
        TreeNode60.Name = "ndoProductos"
        TreeNode60.Text = "Productos"
        TreeNode61.Name = "ndoListasDePrecios"
        TreeNode61.Text = "Listas de precios"
        TreeNode62.Name = "ndoDesplazamiento"
        TreeNode62.Text = "Desplazamiento"
        TreeNode63.Name = "ndoKardex"
        TreeNode63.Text = "Kardex"
        TreeNode64.Name = "ndoExistencias"
        TreeNode64.Text = "Existencias"
        TreeNode65.Name = "ndoReportes"
        TreeNode65.Text = "Reportes"
        TreeNode66.Name = "ndoInventarios"
        TreeNode66.Text = "Inventarios"
        TreeNode67.Name = "ndoAplicarInventario"
        TreeNode67.Text = "Aplicar inventario"
        TreeNode68.Name = "ndoMovimientosGenerados"
        TreeNode68.Text = "Movimientos generados"
        TreeNode69.Name = "ndoResultados"
        TreeNode69.Text = "Resultados"
        TreeNode70.Name = "ndoInventarios"
        TreeNode70.Text = "Inventarios"
        TreeNode71.Name = "ndoEstadisticas"
        TreeNode71.Text = "Estadisticas"
        TreeNode72.Name = "ndoProductos"
        TreeNode72.Text = "Productos"
        TreeNode73.Name = "ndoCotizar"
        TreeNode73.Text = "Cotizar"
        TreeNode74.Name = "ndoReimprimirCotizaciones"
        TreeNode74.Text = "Reimprimir cotizaciones"
        TreeNode75.Name = "ndoOperarCaja"
        TreeNode75.Text = "Operar caja"
        TreeNode76.Name = "ndoCorteDeCaja"
        TreeNode76.Text = "Corte de caja"
        TreeNode77.Name = "ndoReimprimirVentas"
        TreeNode77.Text = "Reimprimir ventas"
        TreeNode78.Name = "ndoCancelarVentas"
        TreeNode78.Text = "Cancelar ventas"
        TreeNode79.Name = "ndoCerrarCaja"
        TreeNode79.Text = "Cerrar caja"
        TreeNode80.ForeColor = System.Drawing.Color.Yellow
        TreeNode80.Name = "ndoCambiarProductosDeUnaVenta"
        TreeNode80.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode80.Tag = "AVI7CambiarProducosDeUnaVenta"
        TreeNode80.Text = "Cambiar productos de una venta"
        TreeNode81.Name = "ndoDevolucion"
        TreeNode81.Text = "Devolucion"
        TreeNode82.Name = "ndoMembreteYLeyenda"
        TreeNode82.Text = "Membrete y leyenda"
        TreeNode83.Name = "ndoReportesDeNotasDeCredito"
        TreeNode83.Text = "Reportes de notas de crédito"
        TreeNode84.Name = "ndoDevoluciones"
        TreeNode84.Text = "Devoluciones"
        TreeNode85.Name = "ndoAbonarCredito"
        TreeNode85.Text = "Abonar crédito"
        TreeNode86.Name = "ndoReportesDeAbonosACredito"
        TreeNode86.Text = "Reporte de abonos a crédito"
        TreeNode87.Name = "ndoAbonarACreditos"
        TreeNode87.Text = "Abonar a creditos"
        TreeNode88.Name = "ndoPagoDeServicios"
        TreeNode88.Text = "Pago de servicios"
        TreeNode89.Name = "ndoReporteDePagoDeServicios"
        TreeNode89.Text = "Reporte de pago de servicios"
        TreeNode90.Name = "ndoPagarServicios"
        TreeNode90.Text = "Pagar servicios"
        TreeNode91.Name = "ndoDetalleDeMovimientos"
        TreeNode91.Text = "Detalle de movimientos"
        TreeNode92.Name = "ndoResumenDeMovimientos"
        TreeNode92.Text = "Resumen de movimientos"
        TreeNode93.Name = "ndoGeneralDeVentas"
        TreeNode93.Text = "General de ventas"
        TreeNode94.Name = "ndoMetodoYFormaDePago"
        TreeNode94.Text = "Metodo y forma de pago"
        TreeNode95.Name = "ndoUtilidadPorVentas"
        TreeNode95.Text = "Utilidad por ventas"
        TreeNode96.Name = "ndoComisionPorVentas"
        TreeNode96.Text = "Comisión por ventas"
        TreeNode97.Name = "ndoProductoConSobreventa"
        TreeNode97.Text = "Producto con sobre venta"
        TreeNode98.Name = "ndoExistenciasPorVenta"
        TreeNode98.Text = "Existencias por venta"
        TreeNode99.Name = "ndoReportes"
        TreeNode99.Text = "Reportes"
        TreeNode100.Name = "ndoVentasDiariasPorProducto"
        TreeNode100.Text = "Ventas diarias por producto"
        TreeNode101.Name = "ndoVentasMensualesPorProducto"
        TreeNode101.Text = "Ventas mensuales por producto"
        TreeNode102.Name = "ndoCompraVentaUtilidadDiaria"
        TreeNode102.Text = "Compra venta utilidad diaria"
        TreeNode103.Name = "ndoEstadisticas"
        TreeNode103.Text = "Estadisticas"
        TreeNode104.Name = "ndoVentas"
        TreeNode104.Text = "Ventas"
        TreeNode105.Name = "ndoFacturarTicket"
        TreeNode105.Text = "Facturar ticket"
        TreeNode106.Name = "ndoFacturaGlobal"
        TreeNode106.Text = "Factura global"
        TreeNode107.Name = "ndoFacturarInteresesYGastos"
        TreeNode107.Text = "Facturar intereses y gastos"
        TreeNode108.Name = "ndoCancelarFactura"
        TreeNode108.Text = "Cancelar factura"
        TreeNode109.Name = "ndoCancelarFacturaGlobal"
        TreeNode109.Text = "Cancelar factura global"
        TreeNode110.Name = "ndoCancelarInteresesYGastos"
        TreeNode110.Text = "Cancelar intereses y gastos"
        TreeNode111.Name = "ndoReimprimrFactura"
        TreeNode111.Text = "Reimprimir factura"
        TreeNode112.Name = "ndoFacturasEmitidas"
        TreeNode112.Text = "Facturas emitidas"
        TreeNode113.Name = "ndoFacturasCanceladas"
        TreeNode113.Text = "Facturas canceladas"
        TreeNode114.Name = "ndoReportesDeFacturacion"
        TreeNode114.Text = "Reportes de facturacion"
        TreeNode115.Name = "ndoFacturasPUE"
        TreeNode115.Text = "Facturas PUE"
        TreeNode116.Name = "ndoFacturasPPD"
        TreeNode116.Text = "Facturas PPD"
        TreeNode117.Name = "ndoCancelaciones"
        TreeNode117.Text = "Cancelaciones"
        TreeNode118.Name = "ndoFacturasGlobales"
        TreeNode118.Text = "Facturas globales"
        TreeNode119.Name = "ndoFacturasInteresesYGastos"
        TreeNode119.Text = "Facturas intereses y gastos"
        TreeNode120.Name = "ndoCargarYDescargar"
        TreeNode120.Text = "Cargar/Descargar"
        TreeNode121.Name = "ndoFacturas"
        TreeNode121.Text = "Facturas"
        TreeNode122.Name = "ndoCatalogo"
        TreeNode122.Text = "Catálogo"
        TreeNode123.Name = "ndoCuentasPorPagar"
        TreeNode123.Text = "Cuentas por pagar"
        TreeNode124.Name = "ndoPagosDiarios"
        TreeNode124.Text = "Pagos diarios"
        TreeNode125.Name = "ndoPedidos"
        TreeNode125.Text = "Pedidos"
        TreeNode126.Name = "ndoDevolucionesAProveedor"
        TreeNode126.Text = "Devoluciones a proveedor"
        TreeNode127.Name = "ndoNotasDeCredito"
        TreeNode127.Text = "Notas de crédito"
        TreeNode128.Name = "ndoReporteDeCompras"
        TreeNode128.Text = "Reporte de compras"
        TreeNode129.Name = "ndoProveedores"
        TreeNode129.Text = "Proveedores"
        TreeNode130.Name = "ndoCatalogo"
        TreeNode130.Text = "Catálogo"
        TreeNode131.Name = "ndoGruposOEmpresas"
        TreeNode131.Text = "Grupos o empresas"
        TreeNode132.Name = "ndoSubclientes"
        TreeNode132.Text = "Sub clientes"
        TreeNode133.Name = "ndoCuentasPorCobrar"
        TreeNode133.Text = "Cuentas por cobrar"
        TreeNode134.Name = "ndoCobranzaDiaria"
        TreeNode134.Text = "Cobranza diaria"
        TreeNode135.Name = "ndoEstadoDeCuenta"
        TreeNode135.Text = "Estado de cuenta"
        TreeNode136.Name = "ndoReportes"
        TreeNode136.Text = "Reportes"
        TreeNode137.Name = "ndoClientes"
        TreeNode137.Text = "Clientes"
        TreeNode138.Name = "ndoCartaPorte"
        TreeNode138.Text = "Carta porte"
        TreeNode139.Name = "ndoReportes"
        TreeNode139.Text = "Reportes"
        TreeNode140.Name = "ndoTransportistas"
        TreeNode140.Text = "Transportistas"
        TreeNode141.Name = "ndoCatalogosAT"
        TreeNode141.Text = "Catalogo SAT"
        TreeNode142.Name = "ndoTiposDeMonedaSAT"
        TreeNode142.Text = "Tipos de moneda SAT"
        TreeNode143.Name = "ndoSPEI"
        TreeNode143.Text = "SPEI"
        TreeNode144.Name = "ndoReportes"
        TreeNode144.Text = "Reportes"
        TreeNode145.Name = "ndoBancos"
        TreeNode145.Text = "Bancos"
        TreeNode146.Name = "ndoTerceros"
        TreeNode146.Text = "Terceros"
        TreeNode147.Name = "ndoGrupos"
        TreeNode147.Text = "Grupos"
        TreeNode148.Name = "ndoTiposDeEmpleado"
        TreeNode148.Text = "Tipos de empleado"
        TreeNode149.Name = "ndoNivelDeEscalafon"
        TreeNode149.Text = "Nivel de escalafón"
        TreeNode150.Name = "ndoHorarios"
        TreeNode150.Text = "Horarios"
        TreeNode151.Name = "ndoPlazas"
        TreeNode151.Text = "Plazas"
        TreeNode152.Name = "ndoPercepciones"
        TreeNode152.Text = "Percepciones"
        TreeNode153.Name = "ndoDeducciones"
        TreeNode153.Text = "Deducciones"
        TreeNode154.Name = "ndoEmpleados"
        TreeNode154.Text = "Empleados"
        TreeNode155.Name = "ndoCatalogos"
        TreeNode155.Text = "Catálogos"
        TreeNode156.Name = "ndoControlDeIngreso"
        TreeNode156.Text = "Control de ingreso"
        TreeNode157.Name = "ndoBitacoraEntradasYSalidas"
        TreeNode157.Text = "Bitacora entradas y salidas"
        TreeNode158.Name = "ndoPersonal"
        TreeNode158.Text = "Personal"
        TreeNode159.Name = "ndoConfiguraGenerador"
        TreeNode159.Text = "Configura generador"
        TreeNode160.Name = "ndoCapturaNivel1"
        TreeNode160.Text = "Captura nivel 1"
        TreeNode161.Name = "ndoCapturaNivel2"
        TreeNode161.Text = "Captura nivel 2"
        TreeNode162.Name = "ndoCapturaNivel3"
        TreeNode162.Text = "Captura nivel 3"
        TreeNode163.Name = "ndoCapturaNivel4"
        TreeNode163.Text = "Captura nivel 4"
        TreeNode164.Name = "ndoCapturaNivel5"
        TreeNode164.Text = "Captura nivel 5"
        TreeNode165.Name = "ndoCapturaNivel6"
        TreeNode165.Text = "Captura nivel 6"
        TreeNode166.Name = "ndoConfiguraGeneradorDeCodigos"
        TreeNode166.Text = "Configura generador de códigos"
        TreeNode167.Name = "ndoGeneradorDeCodigos"
        TreeNode167.Text = "Generador de códigos"
        TreeNode168.Name = "ndoGenerarToken"
        TreeNode168.Text = "Generar token"
        TreeNode169.Name = "ndoActualizarXMLs"
        TreeNode169.Text = "Actualizar XMLs"
        TreeNode170.Name = "ndoConfigurarAccesoAlSistema"
        TreeNode170.Text = "Configurar acceso al sistema"
        TreeNode171.Name = "ndoBarraDeHerramientas"
        TreeNode171.Text = "Barra de herramientas"
        TreeNode172.Name = "ndoBarraDeEstado"
        TreeNode172.Text = "Barra de estado"
        TreeNode173.Name = "ndoVer"
        TreeNode173.Text = "Ver"
        TreeNode174.Name = "ndoCascada"
        TreeNode174.Text = "Cascada"
        TreeNode175.Name = "ndoHorizontal"
        TreeNode175.Text = "Horizontal"
        TreeNode176.Name = "ndoVertical"
        TreeNode176.Text = "Vertical"
        TreeNode177.Name = "ndoCerrarTodo"
        TreeNode177.Text = "Cerrar todo"
        TreeNode178.Name = "ndoVentanas"
        TreeNode178.Text = "Ventanas"
        TreeNode179.Name = "ndoSeleccionarTapiz"
        TreeNode179.Text = "Seleccionar tapiz"
        TreeNode180.Name = "ndoConfigurarEsteEquipo"
        TreeNode180.Text = "Configurar este equipo"
        TreeNode181.Name = "ndoConfigurarEquipo"
        TreeNode181.Text = "Configurar equipo"
        TreeNode182.Name = "ndoHerramientas"
        TreeNode182.Text = "Herramientas"
        TreeNode183.Name = "ndoAulaVirtual"
        TreeNode183.Text = "Aula virtual"
        TreeNode184.Name = "ndoSyraLor"
        TreeNode184.Text = "SyraLor"
        TreeNode185.Name = "ndoAyuda"
        TreeNode185.Text = "Ayuda"
        TreeNode186.ForeColor = System.Drawing.Color.Yellow
        TreeNode186.Name = "ndoAVI7"
        TreeNode186.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode186.Tag = "AVI7Presentacion"
        TreeNode186.Text = "AVI7"
        Me.tvIndiceMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode186})
        Me.tvIndiceMenu.ShowPlusMinus = False
        Me.tvIndiceMenu.ShowRootLines = False
        Me.tvIndiceMenu.Size = New System.Drawing.Size(399, 370)
        Me.tvIndiceMenu.TabIndex = 1
        '
        'lblIndiceTema
        '
        Me.lblIndiceTema.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIndiceTema.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIndiceTema.Location = New System.Drawing.Point(0, 0)
        Me.lblIndiceTema.Name = "lblIndiceTema"
        Me.lblIndiceTema.Size = New System.Drawing.Size(397, 21)
        Me.lblIndiceTema.TabIndex = 3
        Me.lblIndiceTema.Text = "Indice por Tema"
        Me.lblIndiceTema.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tvIndiceTema
        '
        Me.tvIndiceTema.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvIndiceTema.BackColor = System.Drawing.Color.Black
        Me.tvIndiceTema.ForeColor = System.Drawing.Color.White
        Me.tvIndiceTema.Location = New System.Drawing.Point(0, 24)
        Me.tvIndiceTema.Name = "tvIndiceTema"
        TreeNode187.Name = "ndoSignifcanLosIconosDelSistema"
        TreeNode187.Text = "Significan los iconos del sistema"
        TreeNode188.Name = "ndoQue"
        TreeNode188.Text = "Que"
        TreeNode189.Name = "ndoRenovarLicenciaAVI7"
        TreeNode189.Text = "Renovar licencia AVI7"
        TreeNode190.Name = "ndoComo"
        TreeNode190.Text = "Cómo"
        TreeNode191.Name = "ndoAVI7"
        TreeNode191.Text = "AVI7"
        Me.tvIndiceTema.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode191})
        Me.tvIndiceTema.ShowPlusMinus = False
        Me.tvIndiceTema.ShowRootLines = False
        Me.tvIndiceTema.Size = New System.Drawing.Size(394, 370)
        Me.tvIndiceTema.TabIndex = 2
        '
        'lblInstrucciones
        '
        Me.lblInstrucciones.BackColor = System.Drawing.Color.SteelBlue
        Me.lblInstrucciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInstrucciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInstrucciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstrucciones.ForeColor = System.Drawing.Color.Gold
        Me.lblInstrucciones.Location = New System.Drawing.Point(0, 0)
        Me.lblInstrucciones.Name = "lblInstrucciones"
        Me.lblInstrucciones.Size = New System.Drawing.Size(800, 29)
        Me.lblInstrucciones.TabIndex = 3
        Me.lblInstrucciones.Text = "Seleccione la opción dando doble click sobre ella"
        Me.lblInstrucciones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslConVideoTutorial, Me.tsslSeparador, Me.tsslSinVideoTutorial})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 428)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslConVideoTutorial
        '
        Me.tsslConVideoTutorial.BackColor = System.Drawing.Color.Black
        Me.tsslConVideoTutorial.ForeColor = System.Drawing.Color.Yellow
        Me.tsslConVideoTutorial.Name = "tsslConVideoTutorial"
        Me.tsslConVideoTutorial.Size = New System.Drawing.Size(102, 17)
        Me.tsslConVideoTutorial.Text = "Con video tutorial"
        '
        'tsslSeparador
        '
        Me.tsslSeparador.Name = "tsslSeparador"
        Me.tsslSeparador.Size = New System.Drawing.Size(16, 17)
        Me.tsslSeparador.Text = "   "
        '
        'tsslSinVideoTutorial
        '
        Me.tsslSinVideoTutorial.BackColor = System.Drawing.Color.Black
        Me.tsslSinVideoTutorial.ForeColor = System.Drawing.Color.White
        Me.tsslSinVideoTutorial.Name = "tsslSinVideoTutorial"
        Me.tsslSinVideoTutorial.Size = New System.Drawing.Size(96, 17)
        Me.tsslSinVideoTutorial.Text = "Sin video tutorial"
        '
        'frmVTIndice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblInstrucciones)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVTIndice"
        Me.Text = "Videoteca Indice"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents lblTituloIM As Label
    Friend WithEvents tvIndiceMenu As TreeView
    Friend WithEvents lblIndiceTema As Label
    Friend WithEvents tvIndiceTema As TreeView
    Friend WithEvents lblInstrucciones As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tsslConVideoTutorial As ToolStripStatusLabel
    Friend WithEvents tsslSinVideoTutorial As ToolStripStatusLabel
    Friend WithEvents tsslSeparador As ToolStripStatusLabel
End Class
