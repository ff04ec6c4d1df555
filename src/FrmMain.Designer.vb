<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Me.pgFunctionInput = New System.Windows.Forms.PropertyGrid()
        Me.dgvQa = New System.Windows.Forms.DataGridView()
        Me.btnQaLoad = New System.Windows.Forms.Button()
        Me.btnQaRun = New System.Windows.Forms.Button()
        Me.btnQaRename = New System.Windows.Forms.Button()
        Me.btnQaDelete = New System.Windows.Forms.Button()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.btnPaymentSync = New System.Windows.Forms.Button()
        Me.btnShvaFullCommunication = New System.Windows.Forms.Button()
        Me.btnCheckPosConnection = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSetPinPadConfiguration2 = New System.Windows.Forms.CheckBox()
        Me.lblRequestId = New System.Windows.Forms.Label()
        Me.TextBoxRequestId = New System.Windows.Forms.TextBox()
        Me.lblTransactionId = New System.Windows.Forms.Label()
        Me.txtTransactionId = New System.Windows.Forms.TextBox()
        Me.lblResultCode = New System.Windows.Forms.Label()
        Me.txtResultCode = New System.Windows.Forms.TextBox()
        Me.lblResultDescription = New System.Windows.Forms.Label()
        Me.txtResultDescription = New System.Windows.Forms.TextBox()
        Me.lblRequestXML = New System.Windows.Forms.Label()
        Me.txtRequestXML = New System.Windows.Forms.TextBox()
        Me.lblResponse = New System.Windows.Forms.Label()
        Me.txtResponse = New System.Windows.Forms.TextBox()
        Me.lblXmlViewer = New System.Windows.Forms.Label()
        Me.txtXmlViewer = New System.Windows.Forms.TextBox()
        Me.lblCustomerReceipt = New System.Windows.Forms.Label()
        Me.txtCustomerReceipt = New System.Windows.Forms.TextBox()
        Me.lblMerchantReceipt = New System.Windows.Forms.Label()
        Me.txtMerchantReceipt = New System.Windows.Forms.TextBox()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.colQaId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQaDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvQa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pgFunctionInput
        '
        Me.pgFunctionInput.Location = New System.Drawing.Point(8, 8)
        Me.pgFunctionInput.Size = New System.Drawing.Size(330, 600)
        Me.pgFunctionInput.TabIndex = 0
        Me.pgFunctionInput.Name = "pgFunctionInput"
        '
        'dgvQa
        '
        Me.dgvQa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colQaId, Me.colQaDescription})
        Me.dgvQa.Location = New System.Drawing.Point(8, 616)
        Me.dgvQa.Size = New System.Drawing.Size(330, 200)
        Me.dgvQa.AllowUserToAddRows = False
        Me.dgvQa.AllowUserToDeleteRows = False
        Me.dgvQa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvQa.MultiSelect = False
        Me.dgvQa.RowHeadersVisible = False
        Me.dgvQa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvQa.TabIndex = 1
        Me.dgvQa.Name = "dgvQa"
        '
        'colQaId
        '
        Me.colQaId.HeaderText = "ID"
        Me.colQaId.Name = "colQaId"
        Me.colQaId.ReadOnly = True
        Me.colQaId.Width = 60
        '
        'colQaDescription
        '
        Me.colQaDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colQaDescription.HeaderText = "Description"
        Me.colQaDescription.Name = "colQaDescription"
        '
        'btnQaLoad
        '
        Me.btnQaLoad.Location = New System.Drawing.Point(8, 824)
        Me.btnQaLoad.Size = New System.Drawing.Size(78, 28)
        Me.btnQaLoad.Text = "Load"
        Me.btnQaLoad.UseVisualStyleBackColor = True
        Me.btnQaLoad.TabIndex = 2
        Me.btnQaLoad.Name = "btnQaLoad"
        '
        'btnQaRun
        '
        Me.btnQaRun.Location = New System.Drawing.Point(92, 824)
        Me.btnQaRun.Size = New System.Drawing.Size(78, 28)
        Me.btnQaRun.Text = "Run"
        Me.btnQaRun.UseVisualStyleBackColor = True
        Me.btnQaRun.TabIndex = 3
        Me.btnQaRun.Name = "btnQaRun"
        '
        'btnQaRename
        '
        Me.btnQaRename.Location = New System.Drawing.Point(176, 824)
        Me.btnQaRename.Size = New System.Drawing.Size(78, 28)
        Me.btnQaRename.Text = "Rename"
        Me.btnQaRename.UseVisualStyleBackColor = True
        Me.btnQaRename.TabIndex = 4
        Me.btnQaRename.Name = "btnQaRename"
        '
        'btnQaDelete
        '
        Me.btnQaDelete.Location = New System.Drawing.Point(260, 824)
        Me.btnQaDelete.Size = New System.Drawing.Size(78, 28)
        Me.btnQaDelete.Text = "Delete"
        Me.btnQaDelete.UseVisualStyleBackColor = True
        Me.btnQaDelete.TabIndex = 5
        Me.btnQaDelete.Name = "btnQaDelete"
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(350, 8)
        Me.btnExecute.Size = New System.Drawing.Size(100, 28)
        Me.btnExecute.Text = "Execute"
        Me.btnExecute.UseVisualStyleBackColor = True
        Me.btnExecute.TabIndex = 6
        Me.btnExecute.Name = "btnExecute"
        '
        'btnPaymentSync
        '
        Me.btnPaymentSync.Location = New System.Drawing.Point(458, 8)
        Me.btnPaymentSync.Size = New System.Drawing.Size(120, 28)
        Me.btnPaymentSync.Text = "PaymentSync"
        Me.btnPaymentSync.UseVisualStyleBackColor = True
        Me.btnPaymentSync.TabIndex = 7
        Me.btnPaymentSync.Name = "btnPaymentSync"
        '
        'btnShvaFullCommunication
        '
        Me.btnShvaFullCommunication.Location = New System.Drawing.Point(586, 8)
        Me.btnShvaFullCommunication.Size = New System.Drawing.Size(180, 28)
        Me.btnShvaFullCommunication.Text = "Shva full communication"
        Me.btnShvaFullCommunication.UseVisualStyleBackColor = True
        Me.btnShvaFullCommunication.TabIndex = 8
        Me.btnShvaFullCommunication.Name = "btnShvaFullCommunication"
        '
        'btnCheckPosConnection
        '
        Me.btnCheckPosConnection.Location = New System.Drawing.Point(774, 8)
        Me.btnCheckPosConnection.Size = New System.Drawing.Size(160, 28)
        Me.btnCheckPosConnection.Text = "Check POS connection"
        Me.btnCheckPosConnection.UseVisualStyleBackColor = True
        Me.btnCheckPosConnection.TabIndex = 9
        Me.btnCheckPosConnection.Name = "btnCheckPosConnection"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(942, 8)
        Me.btnPrint.Size = New System.Drawing.Size(120, 28)
        Me.btnPrint.Text = "Print receipts"
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.TabIndex = 10
        Me.btnPrint.Name = "btnPrint"
        '
        'CheckBoxGetPinPadConfigurationWithoutTerminalId2
        '
        Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2.Location = New System.Drawing.Point(350, 44)
        Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2.Size = New System.Drawing.Size(300, 24)
        Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2.Text = "Get pinpad configuration without terminal id"
        Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2.UseVisualStyleBackColor = True
        Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2.TabIndex = 11
        Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2.Name = "CheckBoxGetPinPadConfigurationWithoutTerminalId2"
        '
        'CheckBoxSetPinPadConfiguration2
        '
        Me.CheckBoxSetPinPadConfiguration2.Location = New System.Drawing.Point(658, 44)
        Me.CheckBoxSetPinPadConfiguration2.Size = New System.Drawing.Size(300, 24)
        Me.CheckBoxSetPinPadConfiguration2.Text = "Set pinpad configuration"
        Me.CheckBoxSetPinPadConfiguration2.UseVisualStyleBackColor = True
        Me.CheckBoxSetPinPadConfiguration2.TabIndex = 12
        Me.CheckBoxSetPinPadConfiguration2.Name = "CheckBoxSetPinPadConfiguration2"
        '
        'lblRequestId
        '
        Me.lblRequestId.Location = New System.Drawing.Point(350, 76)
        Me.lblRequestId.Size = New System.Drawing.Size(100, 20)
        Me.lblRequestId.Text = "Request id"
        Me.lblRequestId.AutoSize = True
        Me.lblRequestId.Name = "lblRequestId"
        '
        'TextBoxRequestId
        '
        Me.TextBoxRequestId.Location = New System.Drawing.Point(350, 96)
        Me.TextBoxRequestId.Size = New System.Drawing.Size(140, 22)
        Me.TextBoxRequestId.TabIndex = 13
        Me.TextBoxRequestId.Name = "TextBoxRequestId"
        '
        'lblTransactionId
        '
        Me.lblTransactionId.Location = New System.Drawing.Point(502, 76)
        Me.lblTransactionId.Size = New System.Drawing.Size(100, 20)
        Me.lblTransactionId.Text = "Transaction id"
        Me.lblTransactionId.AutoSize = True
        Me.lblTransactionId.Name = "lblTransactionId"
        '
        'txtTransactionId
        '
        Me.txtTransactionId.Location = New System.Drawing.Point(502, 96)
        Me.txtTransactionId.Size = New System.Drawing.Size(160, 22)
        Me.txtTransactionId.TabIndex = 14
        Me.txtTransactionId.Name = "txtTransactionId"
        '
        'lblResultCode
        '
        Me.lblResultCode.Location = New System.Drawing.Point(674, 76)
        Me.lblResultCode.Size = New System.Drawing.Size(100, 20)
        Me.lblResultCode.Text = "Result code"
        Me.lblResultCode.AutoSize = True
        Me.lblResultCode.Name = "lblResultCode"
        '
        'txtResultCode
        '
        Me.txtResultCode.Location = New System.Drawing.Point(674, 96)
        Me.txtResultCode.Size = New System.Drawing.Size(80, 22)
        Me.txtResultCode.ReadOnly = True
        Me.txtResultCode.TabIndex = 15
        Me.txtResultCode.Name = "txtResultCode"
        '
        'lblResultDescription
        '
        Me.lblResultDescription.Location = New System.Drawing.Point(766, 76)
        Me.lblResultDescription.Size = New System.Drawing.Size(100, 20)
        Me.lblResultDescription.Text = "Result description"
        Me.lblResultDescription.AutoSize = True
        Me.lblResultDescription.Name = "lblResultDescription"
        '
        'txtResultDescription
        '
        Me.txtResultDescription.Location = New System.Drawing.Point(766, 96)
        Me.txtResultDescription.Size = New System.Drawing.Size(250, 22)
        Me.txtResultDescription.ReadOnly = True
        Me.txtResultDescription.TabIndex = 16
        Me.txtResultDescription.Name = "txtResultDescription"
        '
        'lblRequestXML
        '
        Me.lblRequestXML.Location = New System.Drawing.Point(350, 128)
        Me.lblRequestXML.Size = New System.Drawing.Size(100, 20)
        Me.lblRequestXML.Text = "Request XML"
        Me.lblRequestXML.AutoSize = True
        Me.lblRequestXML.Name = "lblRequestXML"
        '
        'txtRequestXML
        '
        Me.txtRequestXML.Location = New System.Drawing.Point(350, 148)
        Me.txtRequestXML.Size = New System.Drawing.Size(300, 220)
        Me.txtRequestXML.Multiline = True
        Me.txtRequestXML.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRequestXML.WordWrap = False
        Me.txtRequestXML.TabIndex = 17
        Me.txtRequestXML.Name = "txtRequestXML"
        '
        'lblResponse
        '
        Me.lblResponse.Location = New System.Drawing.Point(658, 128)
        Me.lblResponse.Size = New System.Drawing.Size(100, 20)
        Me.lblResponse.Text = "Response"
        Me.lblResponse.AutoSize = True
        Me.lblResponse.Name = "lblResponse"
        '
        'txtResponse
        '
        Me.txtResponse.Location = New System.Drawing.Point(658, 148)
        Me.txtResponse.Size = New System.Drawing.Size(300, 220)
        Me.txtResponse.Multiline = True
        Me.txtResponse.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResponse.WordWrap = False
        Me.txtResponse.TabIndex = 18
        Me.txtResponse.Name = "txtResponse"
        '
        'lblXmlViewer
        '
        Me.lblXmlViewer.Location = New System.Drawing.Point(966, 128)
        Me.lblXmlViewer.Size = New System.Drawing.Size(100, 20)
        Me.lblXmlViewer.Text = "XML viewer"
        Me.lblXmlViewer.AutoSize = True
        Me.lblXmlViewer.Name = "lblXmlViewer"
        '
        'txtXmlViewer
        '
        Me.txtXmlViewer.Location = New System.Drawing.Point(966, 148)
        Me.txtXmlViewer.Size = New System.Drawing.Size(306, 220)
        Me.txtXmlViewer.Multiline = True
        Me.txtXmlViewer.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtXmlViewer.WordWrap = False
        Me.txtXmlViewer.TabIndex = 19
        Me.txtXmlViewer.Name = "txtXmlViewer"
        '
        'lblCustomerReceipt
        '
        Me.lblCustomerReceipt.Location = New System.Drawing.Point(350, 374)
        Me.lblCustomerReceipt.Size = New System.Drawing.Size(100, 20)
        Me.lblCustomerReceipt.Text = "Customer receipt"
        Me.lblCustomerReceipt.AutoSize = True
        Me.lblCustomerReceipt.Name = "lblCustomerReceipt"
        '
        'txtCustomerReceipt
        '
        Me.txtCustomerReceipt.Location = New System.Drawing.Point(350, 394)
        Me.txtCustomerReceipt.Size = New System.Drawing.Size(300, 220)
        Me.txtCustomerReceipt.Multiline = True
        Me.txtCustomerReceipt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCustomerReceipt.WordWrap = False
        Me.txtCustomerReceipt.TabIndex = 20
        Me.txtCustomerReceipt.Name = "txtCustomerReceipt"
        '
        'lblMerchantReceipt
        '
        Me.lblMerchantReceipt.Location = New System.Drawing.Point(658, 374)
        Me.lblMerchantReceipt.Size = New System.Drawing.Size(100, 20)
        Me.lblMerchantReceipt.Text = "Merchant receipt"
        Me.lblMerchantReceipt.AutoSize = True
        Me.lblMerchantReceipt.Name = "lblMerchantReceipt"
        '
        'txtMerchantReceipt
        '
        Me.txtMerchantReceipt.Location = New System.Drawing.Point(658, 394)
        Me.txtMerchantReceipt.Size = New System.Drawing.Size(300, 220)
        Me.txtMerchantReceipt.Multiline = True
        Me.txtMerchantReceipt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMerchantReceipt.WordWrap = False
        Me.txtMerchantReceipt.TabIndex = 21
        Me.txtMerchantReceipt.Name = "txtMerchantReceipt"
        '
        'lblLog
        '
        Me.lblLog.Location = New System.Drawing.Point(966, 374)
        Me.lblLog.Size = New System.Drawing.Size(100, 20)
        Me.lblLog.Text = "Log"
        Me.lblLog.AutoSize = True
        Me.lblLog.Name = "lblLog"
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(966, 394)
        Me.txtLog.Size = New System.Drawing.Size(306, 458)
        Me.txtLog.Multiline = True
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLog.WordWrap = False
        Me.txtLog.TabIndex = 22
        Me.txtLog.Name = "txtLog"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1280, 860)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblLog)
        Me.Controls.Add(Me.txtMerchantReceipt)
        Me.Controls.Add(Me.lblMerchantReceipt)
        Me.Controls.Add(Me.txtCustomerReceipt)
        Me.Controls.Add(Me.lblCustomerReceipt)
        Me.Controls.Add(Me.txtXmlViewer)
        Me.Controls.Add(Me.lblXmlViewer)
        Me.Controls.Add(Me.txtResponse)
        Me.Controls.Add(Me.lblResponse)
        Me.Controls.Add(Me.txtRequestXML)
        Me.Controls.Add(Me.lblRequestXML)
        Me.Controls.Add(Me.txtResultDescription)
        Me.Controls.Add(Me.lblResultDescription)
        Me.Controls.Add(Me.txtResultCode)
        Me.Controls.Add(Me.lblResultCode)
        Me.Controls.Add(Me.txtTransactionId)
        Me.Controls.Add(Me.lblTransactionId)
        Me.Controls.Add(Me.TextBoxRequestId)
        Me.Controls.Add(Me.lblRequestId)
        Me.Controls.Add(Me.CheckBoxSetPinPadConfiguration2)
        Me.Controls.Add(Me.CheckBoxGetPinPadConfigurationWithoutTerminalId2)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCheckPosConnection)
        Me.Controls.Add(Me.btnShvaFullCommunication)
        Me.Controls.Add(Me.btnPaymentSync)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.btnQaDelete)
        Me.Controls.Add(Me.btnQaRename)
        Me.Controls.Add(Me.btnQaRun)
        Me.Controls.Add(Me.btnQaLoad)
        Me.Controls.Add(Me.dgvQa)
        Me.Controls.Add(Me.pgFunctionInput)
        Me.Name = "FrmMain"
        Me.Text = "SmartRetailTester"
        CType(Me.dgvQa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pgFunctionInput As System.Windows.Forms.PropertyGrid
    Friend WithEvents dgvQa As System.Windows.Forms.DataGridView
    Friend WithEvents btnQaLoad As System.Windows.Forms.Button
    Friend WithEvents btnQaRun As System.Windows.Forms.Button
    Friend WithEvents btnQaRename As System.Windows.Forms.Button
    Friend WithEvents btnQaDelete As System.Windows.Forms.Button
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents btnPaymentSync As System.Windows.Forms.Button
    Friend WithEvents btnShvaFullCommunication As System.Windows.Forms.Button
    Friend WithEvents btnCheckPosConnection As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents CheckBoxGetPinPadConfigurationWithoutTerminalId2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSetPinPadConfiguration2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblRequestId As System.Windows.Forms.Label
    Friend WithEvents TextBoxRequestId As System.Windows.Forms.TextBox
    Friend WithEvents lblTransactionId As System.Windows.Forms.Label
    Friend WithEvents txtTransactionId As System.Windows.Forms.TextBox
    Friend WithEvents lblResultCode As System.Windows.Forms.Label
    Friend WithEvents txtResultCode As System.Windows.Forms.TextBox
    Friend WithEvents lblResultDescription As System.Windows.Forms.Label
    Friend WithEvents txtResultDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblRequestXML As System.Windows.Forms.Label
    Friend WithEvents txtRequestXML As System.Windows.Forms.TextBox
    Friend WithEvents lblResponse As System.Windows.Forms.Label
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents lblXmlViewer As System.Windows.Forms.Label
    Friend WithEvents txtXmlViewer As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerReceipt As System.Windows.Forms.Label
    Friend WithEvents txtCustomerReceipt As System.Windows.Forms.TextBox
    Friend WithEvents lblMerchantReceipt As System.Windows.Forms.Label
    Friend WithEvents txtMerchantReceipt As System.Windows.Forms.TextBox
    Friend WithEvents lblLog As System.Windows.Forms.Label
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents colQaId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQaDescription As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
