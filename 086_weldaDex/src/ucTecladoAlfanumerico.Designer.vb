<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTecladoAlfanumerico
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTecladoAlfanumerico))
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btnRetroceso = New System.Windows.Forms.Button()
        Me.btnDiagonal = New System.Windows.Forms.Button()
        Me.btnAsterisco = New System.Windows.Forms.Button()
        Me.btnSuma = New System.Windows.Forms.Button()
        Me.btnGuion = New System.Windows.Forms.Button()
        Me.btnP = New System.Windows.Forms.Button()
        Me.btnO = New System.Windows.Forms.Button()
        Me.btnI = New System.Windows.Forms.Button()
        Me.btnU = New System.Windows.Forms.Button()
        Me.btnY = New System.Windows.Forms.Button()
        Me.btnT = New System.Windows.Forms.Button()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnE = New System.Windows.Forms.Button()
        Me.btnW = New System.Windows.Forms.Button()
        Me.btnQ = New System.Windows.Forms.Button()
        Me.btnÑ = New System.Windows.Forms.Button()
        Me.btnL = New System.Windows.Forms.Button()
        Me.btnK = New System.Windows.Forms.Button()
        Me.btnJ = New System.Windows.Forms.Button()
        Me.btnH = New System.Windows.Forms.Button()
        Me.btnG = New System.Windows.Forms.Button()
        Me.btnF = New System.Windows.Forms.Button()
        Me.btnD = New System.Windows.Forms.Button()
        Me.btnS = New System.Windows.Forms.Button()
        Me.btnA = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnM = New System.Windows.Forms.Button()
        Me.btnN = New System.Windows.Forms.Button()
        Me.btnB = New System.Windows.Forms.Button()
        Me.btnV = New System.Windows.Forms.Button()
        Me.btnC = New System.Windows.Forms.Button()
        Me.btnX = New System.Windows.Forms.Button()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnBarraEspaciadora = New System.Windows.Forms.Button()
        Me.btnTab = New System.Windows.Forms.Button()
        Me.btnPunto = New System.Windows.Forms.Button()
        Me.btnDosPuntos = New System.Windows.Forms.Button()
        Me.btnPuntoYComa = New System.Windows.Forms.Button()
        Me.btnComa = New System.Windows.Forms.Button()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.btnAmpersand = New System.Windows.Forms.Button()
        Me.btnGato = New System.Windows.Forms.Button()
        Me.btnPorcentaje = New System.Windows.Forms.Button()
        Me.btnMoneda = New System.Windows.Forms.Button()
        Me.btnMayorQue = New System.Windows.Forms.Button()
        Me.btnMenorQue = New System.Windows.Forms.Button()
        Me.btnGuionBajo = New System.Windows.Forms.Button()
        Me.btnArroba = New System.Windows.Forms.Button()
        Me.btnCapsLock = New System.Windows.Forms.Button()
        Me.btnShift = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(52, 2)
        Me.btn1.Margin = New System.Windows.Forms.Padding(2)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(46, 34)
        Me.btn1.TabIndex = 1
        Me.btn1.Tag = "Numero"
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(100, 2)
        Me.btn2.Margin = New System.Windows.Forms.Padding(2)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(46, 34)
        Me.btn2.TabIndex = 2
        Me.btn2.Tag = "Numero"
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(194, 2)
        Me.btn4.Margin = New System.Windows.Forms.Padding(2)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(46, 34)
        Me.btn4.TabIndex = 4
        Me.btn4.Tag = "Numero"
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(147, 2)
        Me.btn3.Margin = New System.Windows.Forms.Padding(2)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(46, 34)
        Me.btn3.TabIndex = 3
        Me.btn3.Tag = "Numero"
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(383, 2)
        Me.btn8.Margin = New System.Windows.Forms.Padding(2)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(46, 34)
        Me.btn8.TabIndex = 8
        Me.btn8.Tag = "Numero"
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(336, 2)
        Me.btn7.Margin = New System.Windows.Forms.Padding(2)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(46, 34)
        Me.btn7.TabIndex = 7
        Me.btn7.Tag = "Numero"
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(289, 2)
        Me.btn6.Margin = New System.Windows.Forms.Padding(2)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(46, 34)
        Me.btn6.TabIndex = 6
        Me.btn6.Tag = "Numero"
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(242, 2)
        Me.btn5.Margin = New System.Windows.Forms.Padding(2)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(46, 34)
        Me.btn5.TabIndex = 5
        Me.btn5.Tag = "Numero"
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(430, 2)
        Me.btn9.Margin = New System.Windows.Forms.Padding(2)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(46, 34)
        Me.btn9.TabIndex = 9
        Me.btn9.Tag = "Numero"
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btnRetroceso
        '
        Me.btnRetroceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetroceso.Location = New System.Drawing.Point(478, 2)
        Me.btnRetroceso.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRetroceso.Name = "btnRetroceso"
        Me.btnRetroceso.Size = New System.Drawing.Size(89, 34)
        Me.btnRetroceso.TabIndex = 10
        Me.btnRetroceso.Text = "Retroceso"
        Me.btnRetroceso.UseVisualStyleBackColor = True
        '
        'btnDiagonal
        '
        Me.btnDiagonal.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiagonal.Location = New System.Drawing.Point(574, 3)
        Me.btnDiagonal.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiagonal.Name = "btnDiagonal"
        Me.btnDiagonal.Size = New System.Drawing.Size(46, 34)
        Me.btnDiagonal.TabIndex = 44
        Me.btnDiagonal.Tag = "Simbolo"
        Me.btnDiagonal.Text = "/"
        Me.btnDiagonal.UseVisualStyleBackColor = True
        '
        'btnAsterisco
        '
        Me.btnAsterisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAsterisco.Location = New System.Drawing.Point(621, 3)
        Me.btnAsterisco.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAsterisco.Name = "btnAsterisco"
        Me.btnAsterisco.Size = New System.Drawing.Size(46, 34)
        Me.btnAsterisco.TabIndex = 45
        Me.btnAsterisco.Tag = "Simbolo"
        Me.btnAsterisco.Text = "*"
        Me.btnAsterisco.UseVisualStyleBackColor = True
        '
        'btnSuma
        '
        Me.btnSuma.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSuma.Location = New System.Drawing.Point(621, 39)
        Me.btnSuma.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSuma.Name = "btnSuma"
        Me.btnSuma.Size = New System.Drawing.Size(46, 34)
        Me.btnSuma.TabIndex = 47
        Me.btnSuma.Tag = "Simbolo"
        Me.btnSuma.Text = "+"
        Me.btnSuma.UseVisualStyleBackColor = True
        '
        'btnGuion
        '
        Me.btnGuion.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuion.Location = New System.Drawing.Point(574, 39)
        Me.btnGuion.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGuion.Name = "btnGuion"
        Me.btnGuion.Size = New System.Drawing.Size(46, 34)
        Me.btnGuion.TabIndex = 46
        Me.btnGuion.Tag = "Simbolo"
        Me.btnGuion.Text = "-"
        Me.btnGuion.UseVisualStyleBackColor = True
        '
        'btnP
        '
        Me.btnP.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnP.Location = New System.Drawing.Point(500, 38)
        Me.btnP.Margin = New System.Windows.Forms.Padding(2)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(66, 34)
        Me.btnP.TabIndex = 21
        Me.btnP.Tag = "Letra"
        Me.btnP.Text = "P"
        Me.btnP.UseVisualStyleBackColor = True
        '
        'btnO
        '
        Me.btnO.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnO.Location = New System.Drawing.Point(453, 38)
        Me.btnO.Margin = New System.Windows.Forms.Padding(2)
        Me.btnO.Name = "btnO"
        Me.btnO.Size = New System.Drawing.Size(46, 34)
        Me.btnO.TabIndex = 20
        Me.btnO.Tag = "Letra"
        Me.btnO.Text = "O"
        Me.btnO.UseVisualStyleBackColor = True
        '
        'btnI
        '
        Me.btnI.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnI.Location = New System.Drawing.Point(406, 38)
        Me.btnI.Margin = New System.Windows.Forms.Padding(2)
        Me.btnI.Name = "btnI"
        Me.btnI.Size = New System.Drawing.Size(46, 34)
        Me.btnI.TabIndex = 19
        Me.btnI.Tag = "Letra"
        Me.btnI.Text = "I"
        Me.btnI.UseVisualStyleBackColor = True
        '
        'btnU
        '
        Me.btnU.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.Location = New System.Drawing.Point(358, 38)
        Me.btnU.Margin = New System.Windows.Forms.Padding(2)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(46, 34)
        Me.btnU.TabIndex = 18
        Me.btnU.Tag = "Letra"
        Me.btnU.Text = "U"
        Me.btnU.UseVisualStyleBackColor = True
        '
        'btnY
        '
        Me.btnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.Location = New System.Drawing.Point(311, 38)
        Me.btnY.Margin = New System.Windows.Forms.Padding(2)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(46, 34)
        Me.btnY.TabIndex = 17
        Me.btnY.Tag = "Letra"
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = True
        '
        'btnT
        '
        Me.btnT.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnT.Location = New System.Drawing.Point(264, 38)
        Me.btnT.Margin = New System.Windows.Forms.Padding(2)
        Me.btnT.Name = "btnT"
        Me.btnT.Size = New System.Drawing.Size(46, 34)
        Me.btnT.TabIndex = 16
        Me.btnT.Tag = "Letra"
        Me.btnT.Text = "T"
        Me.btnT.UseVisualStyleBackColor = True
        '
        'btnR
        '
        Me.btnR.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.Location = New System.Drawing.Point(217, 38)
        Me.btnR.Margin = New System.Windows.Forms.Padding(2)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(46, 34)
        Me.btnR.TabIndex = 15
        Me.btnR.Tag = "Letra"
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = True
        '
        'btnE
        '
        Me.btnE.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnE.Location = New System.Drawing.Point(170, 38)
        Me.btnE.Margin = New System.Windows.Forms.Padding(2)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(46, 34)
        Me.btnE.TabIndex = 14
        Me.btnE.Tag = "Letra"
        Me.btnE.Text = "E"
        Me.btnE.UseVisualStyleBackColor = True
        '
        'btnW
        '
        Me.btnW.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.Location = New System.Drawing.Point(122, 38)
        Me.btnW.Margin = New System.Windows.Forms.Padding(2)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(46, 34)
        Me.btnW.TabIndex = 13
        Me.btnW.Tag = "Letra"
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = True
        '
        'btnQ
        '
        Me.btnQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQ.Location = New System.Drawing.Point(75, 38)
        Me.btnQ.Margin = New System.Windows.Forms.Padding(2)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Size = New System.Drawing.Size(46, 34)
        Me.btnQ.TabIndex = 12
        Me.btnQ.Tag = "Letra"
        Me.btnQ.Text = "Q"
        Me.btnQ.UseVisualStyleBackColor = True
        '
        'btnÑ
        '
        Me.btnÑ.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnÑ.Location = New System.Drawing.Point(516, 74)
        Me.btnÑ.Margin = New System.Windows.Forms.Padding(2)
        Me.btnÑ.Name = "btnÑ"
        Me.btnÑ.Size = New System.Drawing.Size(50, 34)
        Me.btnÑ.TabIndex = 32
        Me.btnÑ.Tag = "Letra"
        Me.btnÑ.Text = "Ñ"
        Me.btnÑ.UseVisualStyleBackColor = True
        '
        'btnL
        '
        Me.btnL.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.Location = New System.Drawing.Point(469, 74)
        Me.btnL.Margin = New System.Windows.Forms.Padding(2)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(46, 34)
        Me.btnL.TabIndex = 31
        Me.btnL.Tag = "Letra"
        Me.btnL.Text = "L"
        Me.btnL.UseVisualStyleBackColor = True
        '
        'btnK
        '
        Me.btnK.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.Location = New System.Drawing.Point(422, 74)
        Me.btnK.Margin = New System.Windows.Forms.Padding(2)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(46, 34)
        Me.btnK.TabIndex = 30
        Me.btnK.Tag = "Letra"
        Me.btnK.Text = "K"
        Me.btnK.UseVisualStyleBackColor = True
        '
        'btnJ
        '
        Me.btnJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJ.Location = New System.Drawing.Point(374, 74)
        Me.btnJ.Margin = New System.Windows.Forms.Padding(2)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Size = New System.Drawing.Size(46, 34)
        Me.btnJ.TabIndex = 29
        Me.btnJ.Tag = "Letra"
        Me.btnJ.Text = "J"
        Me.btnJ.UseVisualStyleBackColor = True
        '
        'btnH
        '
        Me.btnH.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnH.Location = New System.Drawing.Point(327, 74)
        Me.btnH.Margin = New System.Windows.Forms.Padding(2)
        Me.btnH.Name = "btnH"
        Me.btnH.Size = New System.Drawing.Size(46, 34)
        Me.btnH.TabIndex = 28
        Me.btnH.Tag = "Letra"
        Me.btnH.Text = "H"
        Me.btnH.UseVisualStyleBackColor = True
        '
        'btnG
        '
        Me.btnG.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnG.Location = New System.Drawing.Point(280, 74)
        Me.btnG.Margin = New System.Windows.Forms.Padding(2)
        Me.btnG.Name = "btnG"
        Me.btnG.Size = New System.Drawing.Size(46, 34)
        Me.btnG.TabIndex = 27
        Me.btnG.Tag = "Letra"
        Me.btnG.Text = "G"
        Me.btnG.UseVisualStyleBackColor = True
        '
        'btnF
        '
        Me.btnF.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.Location = New System.Drawing.Point(232, 74)
        Me.btnF.Margin = New System.Windows.Forms.Padding(2)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(46, 34)
        Me.btnF.TabIndex = 26
        Me.btnF.Tag = "Letra"
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = True
        '
        'btnD
        '
        Me.btnD.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD.Location = New System.Drawing.Point(185, 74)
        Me.btnD.Margin = New System.Windows.Forms.Padding(2)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(46, 34)
        Me.btnD.TabIndex = 25
        Me.btnD.Tag = "Letra"
        Me.btnD.Text = "D"
        Me.btnD.UseVisualStyleBackColor = True
        '
        'btnS
        '
        Me.btnS.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnS.Location = New System.Drawing.Point(138, 74)
        Me.btnS.Margin = New System.Windows.Forms.Padding(2)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(46, 34)
        Me.btnS.TabIndex = 24
        Me.btnS.Tag = "Letra"
        Me.btnS.Text = "S"
        Me.btnS.UseVisualStyleBackColor = True
        '
        'btnA
        '
        Me.btnA.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA.Location = New System.Drawing.Point(91, 74)
        Me.btnA.Margin = New System.Windows.Forms.Padding(2)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(46, 34)
        Me.btnA.TabIndex = 23
        Me.btnA.Tag = "Letra"
        Me.btnA.Text = "A"
        Me.btnA.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(5, 2)
        Me.btn0.Margin = New System.Windows.Forms.Padding(2)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(46, 34)
        Me.btn0.TabIndex = 0
        Me.btn0.Tag = "Numero"
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btnM
        '
        Me.btnM.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM.Location = New System.Drawing.Point(394, 110)
        Me.btnM.Margin = New System.Windows.Forms.Padding(2)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(46, 34)
        Me.btnM.TabIndex = 40
        Me.btnM.Tag = "Letra"
        Me.btnM.Text = "M"
        Me.btnM.UseVisualStyleBackColor = True
        '
        'btnN
        '
        Me.btnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN.Location = New System.Drawing.Point(346, 110)
        Me.btnN.Margin = New System.Windows.Forms.Padding(2)
        Me.btnN.Name = "btnN"
        Me.btnN.Size = New System.Drawing.Size(46, 34)
        Me.btnN.TabIndex = 39
        Me.btnN.Tag = "Letra"
        Me.btnN.Text = "N"
        Me.btnN.UseVisualStyleBackColor = True
        '
        'btnB
        '
        Me.btnB.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnB.Location = New System.Drawing.Point(299, 110)
        Me.btnB.Margin = New System.Windows.Forms.Padding(2)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(46, 34)
        Me.btnB.TabIndex = 38
        Me.btnB.Tag = "Letra"
        Me.btnB.Text = "B"
        Me.btnB.UseVisualStyleBackColor = True
        '
        'btnV
        '
        Me.btnV.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.Location = New System.Drawing.Point(252, 110)
        Me.btnV.Margin = New System.Windows.Forms.Padding(2)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(46, 34)
        Me.btnV.TabIndex = 37
        Me.btnV.Tag = "Letra"
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = True
        '
        'btnC
        '
        Me.btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.Location = New System.Drawing.Point(205, 110)
        Me.btnC.Margin = New System.Windows.Forms.Padding(2)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(46, 34)
        Me.btnC.TabIndex = 36
        Me.btnC.Tag = "Letra"
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = True
        '
        'btnX
        '
        Me.btnX.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.Location = New System.Drawing.Point(158, 110)
        Me.btnX.Margin = New System.Windows.Forms.Padding(2)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(46, 34)
        Me.btnX.TabIndex = 35
        Me.btnX.Tag = "Letra"
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = True
        '
        'btnZ
        '
        Me.btnZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.Location = New System.Drawing.Point(110, 110)
        Me.btnZ.Margin = New System.Windows.Forms.Padding(2)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(46, 34)
        Me.btnZ.TabIndex = 34
        Me.btnZ.Tag = "Letra"
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = True
        '
        'btnBarraEspaciadora
        '
        Me.btnBarraEspaciadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBarraEspaciadora.Location = New System.Drawing.Point(110, 145)
        Me.btnBarraEspaciadora.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBarraEspaciadora.Name = "btnBarraEspaciadora"
        Me.btnBarraEspaciadora.Size = New System.Drawing.Size(329, 36)
        Me.btnBarraEspaciadora.TabIndex = 42
        Me.btnBarraEspaciadora.UseVisualStyleBackColor = True
        '
        'btnTab
        '
        Me.btnTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTab.Location = New System.Drawing.Point(5, 38)
        Me.btnTab.Margin = New System.Windows.Forms.Padding(2)
        Me.btnTab.Name = "btnTab"
        Me.btnTab.Size = New System.Drawing.Size(68, 34)
        Me.btnTab.TabIndex = 11
        Me.btnTab.Text = "Tab"
        Me.btnTab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTab.UseVisualStyleBackColor = True
        '
        'btnPunto
        '
        Me.btnPunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunto.Location = New System.Drawing.Point(574, 75)
        Me.btnPunto.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPunto.Name = "btnPunto"
        Me.btnPunto.Size = New System.Drawing.Size(46, 34)
        Me.btnPunto.TabIndex = 48
        Me.btnPunto.Tag = "Simbolo"
        Me.btnPunto.Text = "."
        Me.btnPunto.UseVisualStyleBackColor = True
        '
        'btnDosPuntos
        '
        Me.btnDosPuntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDosPuntos.Location = New System.Drawing.Point(621, 75)
        Me.btnDosPuntos.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDosPuntos.Name = "btnDosPuntos"
        Me.btnDosPuntos.Size = New System.Drawing.Size(46, 34)
        Me.btnDosPuntos.TabIndex = 49
        Me.btnDosPuntos.Tag = "Simbolo"
        Me.btnDosPuntos.Text = ":"
        Me.btnDosPuntos.UseVisualStyleBackColor = True
        '
        'btnPuntoYComa
        '
        Me.btnPuntoYComa.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPuntoYComa.Location = New System.Drawing.Point(621, 110)
        Me.btnPuntoYComa.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPuntoYComa.Name = "btnPuntoYComa"
        Me.btnPuntoYComa.Size = New System.Drawing.Size(46, 34)
        Me.btnPuntoYComa.TabIndex = 51
        Me.btnPuntoYComa.Tag = "Simbolo"
        Me.btnPuntoYComa.Text = ";"
        Me.btnPuntoYComa.UseVisualStyleBackColor = True
        '
        'btnComa
        '
        Me.btnComa.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComa.Location = New System.Drawing.Point(574, 110)
        Me.btnComa.Margin = New System.Windows.Forms.Padding(2)
        Me.btnComa.Name = "btnComa"
        Me.btnComa.Size = New System.Drawing.Size(46, 34)
        Me.btnComa.TabIndex = 50
        Me.btnComa.Tag = "Simbolo"
        Me.btnComa.Text = ","
        Me.btnComa.UseVisualStyleBackColor = True
        '
        'btnEnter
        '
        Me.btnEnter.BackgroundImage = CType(resources.GetObject("btnEnter.BackgroundImage"), System.Drawing.Image)
        Me.btnEnter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.Location = New System.Drawing.Point(441, 110)
        Me.btnEnter.Margin = New System.Windows.Forms.Padding(2)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(125, 34)
        Me.btnEnter.TabIndex = 41
        Me.btnEnter.UseVisualStyleBackColor = True
        '
        'btnAmpersand
        '
        Me.btnAmpersand.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmpersand.Location = New System.Drawing.Point(674, 110)
        Me.btnAmpersand.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAmpersand.Name = "btnAmpersand"
        Me.btnAmpersand.Size = New System.Drawing.Size(46, 34)
        Me.btnAmpersand.TabIndex = 55
        Me.btnAmpersand.Tag = "Simbolo"
        Me.btnAmpersand.Text = "&&"
        Me.btnAmpersand.UseVisualStyleBackColor = True
        '
        'btnGato
        '
        Me.btnGato.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGato.Location = New System.Drawing.Point(674, 75)
        Me.btnGato.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGato.Name = "btnGato"
        Me.btnGato.Size = New System.Drawing.Size(46, 34)
        Me.btnGato.TabIndex = 54
        Me.btnGato.Tag = "Simbolo"
        Me.btnGato.Text = "#"
        Me.btnGato.UseVisualStyleBackColor = True
        '
        'btnPorcentaje
        '
        Me.btnPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPorcentaje.Location = New System.Drawing.Point(674, 39)
        Me.btnPorcentaje.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPorcentaje.Name = "btnPorcentaje"
        Me.btnPorcentaje.Size = New System.Drawing.Size(46, 34)
        Me.btnPorcentaje.TabIndex = 53
        Me.btnPorcentaje.Tag = "Simbolo"
        Me.btnPorcentaje.Text = "%"
        Me.btnPorcentaje.UseVisualStyleBackColor = True
        '
        'btnMoneda
        '
        Me.btnMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoneda.Location = New System.Drawing.Point(674, 3)
        Me.btnMoneda.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMoneda.Name = "btnMoneda"
        Me.btnMoneda.Size = New System.Drawing.Size(46, 34)
        Me.btnMoneda.TabIndex = 52
        Me.btnMoneda.Tag = "Simbolo"
        Me.btnMoneda.Text = "$"
        Me.btnMoneda.UseVisualStyleBackColor = True
        '
        'btnMayorQue
        '
        Me.btnMayorQue.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMayorQue.Location = New System.Drawing.Point(725, 75)
        Me.btnMayorQue.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMayorQue.Name = "btnMayorQue"
        Me.btnMayorQue.Size = New System.Drawing.Size(46, 34)
        Me.btnMayorQue.TabIndex = 60
        Me.btnMayorQue.Tag = "Simbolo"
        Me.btnMayorQue.Text = ">"
        Me.btnMayorQue.UseVisualStyleBackColor = True
        '
        'btnMenorQue
        '
        Me.btnMenorQue.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenorQue.Location = New System.Drawing.Point(725, 39)
        Me.btnMenorQue.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMenorQue.Name = "btnMenorQue"
        Me.btnMenorQue.Size = New System.Drawing.Size(46, 34)
        Me.btnMenorQue.TabIndex = 59
        Me.btnMenorQue.Tag = "Simbolo"
        Me.btnMenorQue.Text = "<"
        Me.btnMenorQue.UseVisualStyleBackColor = True
        '
        'btnGuionBajo
        '
        Me.btnGuionBajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuionBajo.Location = New System.Drawing.Point(725, 3)
        Me.btnGuionBajo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGuionBajo.Name = "btnGuionBajo"
        Me.btnGuionBajo.Size = New System.Drawing.Size(46, 34)
        Me.btnGuionBajo.TabIndex = 58
        Me.btnGuionBajo.Tag = "Simbolo"
        Me.btnGuionBajo.Text = "_"
        Me.btnGuionBajo.UseVisualStyleBackColor = True
        '
        'btnArroba
        '
        Me.btnArroba.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArroba.Location = New System.Drawing.Point(725, 110)
        Me.btnArroba.Margin = New System.Windows.Forms.Padding(2)
        Me.btnArroba.Name = "btnArroba"
        Me.btnArroba.Size = New System.Drawing.Size(46, 34)
        Me.btnArroba.TabIndex = 56
        Me.btnArroba.Tag = "Simbolo"
        Me.btnArroba.Text = "@"
        Me.btnArroba.UseVisualStyleBackColor = True
        '
        'btnCapsLock
        '
        Me.btnCapsLock.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCapsLock.Location = New System.Drawing.Point(5, 74)
        Me.btnCapsLock.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCapsLock.Name = "btnCapsLock"
        Me.btnCapsLock.Size = New System.Drawing.Size(84, 34)
        Me.btnCapsLock.TabIndex = 22
        Me.btnCapsLock.Tag = ""
        Me.btnCapsLock.Text = "Blq. May."
        Me.btnCapsLock.UseVisualStyleBackColor = True
        '
        'btnShift
        '
        Me.btnShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShift.Location = New System.Drawing.Point(5, 110)
        Me.btnShift.Margin = New System.Windows.Forms.Padding(2)
        Me.btnShift.Name = "btnShift"
        Me.btnShift.Size = New System.Drawing.Size(100, 34)
        Me.btnShift.TabIndex = 33
        Me.btnShift.Tag = ""
        Me.btnShift.Text = "Mayusculas"
        Me.btnShift.UseVisualStyleBackColor = True
        '
        'ucTecladoAlfanumerico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnShift)
        Me.Controls.Add(Me.btnCapsLock)
        Me.Controls.Add(Me.btnArroba)
        Me.Controls.Add(Me.btnMayorQue)
        Me.Controls.Add(Me.btnMenorQue)
        Me.Controls.Add(Me.btnGuionBajo)
        Me.Controls.Add(Me.btnAmpersand)
        Me.Controls.Add(Me.btnGato)
        Me.Controls.Add(Me.btnPorcentaje)
        Me.Controls.Add(Me.btnMoneda)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.btnPuntoYComa)
        Me.Controls.Add(Me.btnComa)
        Me.Controls.Add(Me.btnDosPuntos)
        Me.Controls.Add(Me.btnPunto)
        Me.Controls.Add(Me.btnTab)
        Me.Controls.Add(Me.btnBarraEspaciadora)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.btnM)
        Me.Controls.Add(Me.btnN)
        Me.Controls.Add(Me.btnB)
        Me.Controls.Add(Me.btnV)
        Me.Controls.Add(Me.btnC)
        Me.Controls.Add(Me.btnX)
        Me.Controls.Add(Me.btnZ)
        Me.Controls.Add(Me.btnÑ)
        Me.Controls.Add(Me.btnL)
        Me.Controls.Add(Me.btnK)
        Me.Controls.Add(Me.btnJ)
        Me.Controls.Add(Me.btnH)
        Me.Controls.Add(Me.btnG)
        Me.Controls.Add(Me.btnF)
        Me.Controls.Add(Me.btnD)
        Me.Controls.Add(Me.btnS)
        Me.Controls.Add(Me.btnA)
        Me.Controls.Add(Me.btnSuma)
        Me.Controls.Add(Me.btnGuion)
        Me.Controls.Add(Me.btnP)
        Me.Controls.Add(Me.btnO)
        Me.Controls.Add(Me.btnI)
        Me.Controls.Add(Me.btnU)
        Me.Controls.Add(Me.btnY)
        Me.Controls.Add(Me.btnT)
        Me.Controls.Add(Me.btnR)
        Me.Controls.Add(Me.btnE)
        Me.Controls.Add(Me.btnW)
        Me.Controls.Add(Me.btnQ)
        Me.Controls.Add(Me.btnAsterisco)
        Me.Controls.Add(Me.btnDiagonal)
        Me.Controls.Add(Me.btnRetroceso)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "ucTecladoAlfanumerico"
        Me.Size = New System.Drawing.Size(772, 184)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn1 As Button
    Friend WithEvents btn2 As Button
    Friend WithEvents btn4 As Button
    Friend WithEvents btn3 As Button
    Friend WithEvents btn8 As Button
    Friend WithEvents btn7 As Button
    Friend WithEvents btn6 As Button
    Friend WithEvents btn5 As Button
    Friend WithEvents btn9 As Button
    Friend WithEvents btnRetroceso As Button
    Friend WithEvents btnDiagonal As Button
    Friend WithEvents btnAsterisco As Button
    Friend WithEvents btnSuma As Button
    Friend WithEvents btnGuion As Button
    Friend WithEvents btnP As Button
    Friend WithEvents btnO As Button
    Friend WithEvents btnI As Button
    Friend WithEvents btnU As Button
    Friend WithEvents btnY As Button
    Friend WithEvents btnT As Button
    Friend WithEvents btnR As Button
    Friend WithEvents btnE As Button
    Friend WithEvents btnW As Button
    Friend WithEvents btnQ As Button
    Friend WithEvents btnÑ As Button
    Friend WithEvents btnL As Button
    Friend WithEvents btnK As Button
    Friend WithEvents btnJ As Button
    Friend WithEvents btnH As Button
    Friend WithEvents btnG As Button
    Friend WithEvents btnF As Button
    Friend WithEvents btnD As Button
    Friend WithEvents btnS As Button
    Friend WithEvents btnA As Button
    Friend WithEvents btn0 As Button
    Friend WithEvents btnM As Button
    Friend WithEvents btnN As Button
    Friend WithEvents btnB As Button
    Friend WithEvents btnV As Button
    Friend WithEvents btnC As Button
    Friend WithEvents btnX As Button
    Friend WithEvents btnZ As Button
    Friend WithEvents btnBarraEspaciadora As Button
    Friend WithEvents btnTab As Button
    Friend WithEvents btnPunto As Button
    Friend WithEvents btnDosPuntos As Button
    Friend WithEvents btnPuntoYComa As Button
    Friend WithEvents btnComa As Button
    Friend WithEvents btnEnter As Button
    Friend WithEvents btnAmpersand As Button
    Friend WithEvents btnGato As Button
    Friend WithEvents btnPorcentaje As Button
    Friend WithEvents btnMoneda As Button
    Friend WithEvents btnMayorQue As Button
    Friend WithEvents btnMenorQue As Button
    Friend WithEvents btnGuionBajo As Button
    Friend WithEvents btnArroba As Button
    Friend WithEvents btnCapsLock As Button
    Friend WithEvents btnShift As Button
End Class
