<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICUpdtADJAdd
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.brancode = New System.Windows.Forms.TextBox()
        Me.vochtype = New System.Windows.Forms.TextBox()
        Me.tranno = New System.Windows.Forms.TextBox()
        Me.vochno = New System.Windows.Forms.TextBox()
        Me.vochdate = New System.Windows.Forms.DateTimePicker()
        Me.locacode = New System.Windows.Forms.ComboBox()
        Me.itemcode = New System.Windows.Forms.TextBox()
        Me.itemdesc = New System.Windows.Forms.TextBox()
        Me.pkngunit = New System.Windows.Forms.TextBox()
        Me.qty = New System.Windows.Forms.TextBox()
        Me.rate = New System.Windows.Forms.TextBox()
        Me.amount = New System.Windows.Forms.TextBox()
        Me.adjtypecode = New System.Windows.Forms.ComboBox()
        Me.batchid = New System.Windows.Forms.TextBox()
        Me.BSave = New System.Windows.Forms.Button()
        Me.BClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'brancode
        '
        Me.brancode.ReadOnly = True
        Me.brancode.TabStop = False
        Me.brancode.Location = New System.Drawing.Point(130, 15)
        Me.brancode.Name = "brancode"
        Me.brancode.Size = New System.Drawing.Size(90, 26)
        Me.brancode.TabIndex = 0
        '
        'vochtype
        '
        Me.vochtype.ReadOnly = True
        Me.vochtype.TabStop = False
        Me.vochtype.Location = New System.Drawing.Point(330, 15)
        Me.vochtype.Name = "vochtype"
        Me.vochtype.Size = New System.Drawing.Size(90, 26)
        Me.vochtype.TabIndex = 1
        '
        'tranno
        '
        Me.tranno.ReadOnly = True
        Me.tranno.TabStop = False
        Me.tranno.Location = New System.Drawing.Point(530, 15)
        Me.tranno.Name = "tranno"
        Me.tranno.Size = New System.Drawing.Size(90, 26)
        Me.tranno.TabIndex = 2
        '
        'vochno
        '
        Me.vochno.ReadOnly = True
        Me.vochno.TabStop = False
        Me.vochno.Location = New System.Drawing.Point(130, 55)
        Me.vochno.Name = "vochno"
        Me.vochno.Size = New System.Drawing.Size(150, 26)
        Me.vochno.TabIndex = 3
        '
        'vochdate
        '
        Me.vochdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.vochdate.CustomFormat = "dd-MMM-yyyy"
        Me.vochdate.Location = New System.Drawing.Point(430, 55)
        Me.vochdate.Name = "vochdate"
        Me.vochdate.Size = New System.Drawing.Size(190, 26)
        Me.vochdate.TabIndex = 4
        '
        'locacode
        '
        Me.locacode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.locacode.Location = New System.Drawing.Point(130, 95)
        Me.locacode.Name = "locacode"
        Me.locacode.Size = New System.Drawing.Size(490, 26)
        Me.locacode.TabIndex = 5
        '
        'itemcode
        '
        Me.itemcode.Location = New System.Drawing.Point(130, 135)
        Me.itemcode.Name = "itemcode"
        Me.itemcode.Size = New System.Drawing.Size(90, 26)
        Me.itemcode.TabIndex = 6
        '
        'itemdesc
        '
        Me.itemdesc.ReadOnly = True
        Me.itemdesc.TabStop = False
        Me.itemdesc.Location = New System.Drawing.Point(230, 135)
        Me.itemdesc.Name = "itemdesc"
        Me.itemdesc.Size = New System.Drawing.Size(300, 26)
        Me.itemdesc.TabIndex = 7
        '
        'pkngunit
        '
        Me.pkngunit.ReadOnly = True
        Me.pkngunit.TabStop = False
        Me.pkngunit.Location = New System.Drawing.Point(540, 135)
        Me.pkngunit.Name = "pkngunit"
        Me.pkngunit.Size = New System.Drawing.Size(80, 26)
        Me.pkngunit.TabIndex = 8
        '
        'qty
        '
        Me.qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.qty.Location = New System.Drawing.Point(130, 175)
        Me.qty.Name = "qty"
        Me.qty.Size = New System.Drawing.Size(90, 26)
        Me.qty.TabIndex = 9
        '
        'rate
        '
        Me.rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.rate.Location = New System.Drawing.Point(330, 175)
        Me.rate.Name = "rate"
        Me.rate.Size = New System.Drawing.Size(90, 26)
        Me.rate.TabIndex = 10
        '
        'amount
        '
        Me.amount.ReadOnly = True
        Me.amount.TabStop = False
        Me.amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.amount.Location = New System.Drawing.Point(530, 175)
        Me.amount.Name = "amount"
        Me.amount.Size = New System.Drawing.Size(90, 26)
        Me.amount.TabIndex = 11
        '
        'adjtypecode
        '
        Me.adjtypecode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.adjtypecode.Location = New System.Drawing.Point(130, 215)
        Me.adjtypecode.Name = "adjtypecode"
        Me.adjtypecode.Size = New System.Drawing.Size(290, 26)
        Me.adjtypecode.TabIndex = 12
        '
        'batchid
        '
        Me.batchid.Location = New System.Drawing.Point(130, 255)
        Me.batchid.Name = "batchid"
        Me.batchid.Size = New System.Drawing.Size(290, 26)
        Me.batchid.TabIndex = 13
        '
        'BSave
        '
        Me.BSave.Location = New System.Drawing.Point(410, 300)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(100, 40)
        Me.BSave.TabIndex = 14
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = True
        '
        'BClose
        '
        Me.BClose.Location = New System.Drawing.Point(520, 300)
        Me.BClose.Name = "BClose"
        Me.BClose.Size = New System.Drawing.Size(100, 40)
        Me.BClose.TabIndex = 15
        Me.BClose.Text = "&Close"
        Me.BClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Branch#"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(230, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Doc Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(430, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Tran#"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Doc Number"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(330, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Date"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Store Location"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Item Code"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Quantity"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(230, 178)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Rate"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(430, 178)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Amount"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 218)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Adjustment"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 258)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Batch Id"
        '
        'ICUpdtADJAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BClose
        Me.ClientSize = New System.Drawing.Size(640, 355)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.brancode)
        Me.Controls.Add(Me.vochtype)
        Me.Controls.Add(Me.tranno)
        Me.Controls.Add(Me.vochno)
        Me.Controls.Add(Me.vochdate)
        Me.Controls.Add(Me.locacode)
        Me.Controls.Add(Me.itemcode)
        Me.Controls.Add(Me.itemdesc)
        Me.Controls.Add(Me.pkngunit)
        Me.Controls.Add(Me.qty)
        Me.Controls.Add(Me.rate)
        Me.Controls.Add(Me.amount)
        Me.Controls.Add(Me.adjtypecode)
        Me.Controls.Add(Me.batchid)
        Me.Controls.Add(Me.BSave)
        Me.Controls.Add(Me.BClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ICUpdtADJAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add-Stock"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents brancode As System.Windows.Forms.TextBox
    Friend WithEvents vochtype As System.Windows.Forms.TextBox
    Friend WithEvents tranno As System.Windows.Forms.TextBox
    Friend WithEvents vochno As System.Windows.Forms.TextBox
    Friend WithEvents vochdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents locacode As System.Windows.Forms.ComboBox
    Friend WithEvents itemcode As System.Windows.Forms.TextBox
    Friend WithEvents itemdesc As System.Windows.Forms.TextBox
    Friend WithEvents pkngunit As System.Windows.Forms.TextBox
    Friend WithEvents qty As System.Windows.Forms.TextBox
    Friend WithEvents rate As System.Windows.Forms.TextBox
    Friend WithEvents amount As System.Windows.Forms.TextBox
    Friend WithEvents adjtypecode As System.Windows.Forms.ComboBox
    Friend WithEvents batchid As System.Windows.Forms.TextBox
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents BClose As System.Windows.Forms.Button
End Class
