<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FMain
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.PTop = New System.Windows.Forms.FlowLayoutPanel()
        Me.BSrc = New System.Windows.Forms.Button()
        Me.LSrc = New System.Windows.Forms.Label()
        Me.BOut = New System.Windows.Forms.Button()
        Me.LOut = New System.Windows.Forms.Label()
        Me.CmbReplType = New System.Windows.Forms.ComboBox()
        Me.BStart = New System.Windows.Forms.Button()
        Me.BStop = New System.Windows.Forms.Button()
        Me.PMain = New System.Windows.Forms.FlowLayoutPanel()
        Me.PReplace = New System.Windows.Forms.FlowLayoutPanel()
        Me.LReplace = New System.Windows.Forms.Label()
        Me.BImport = New System.Windows.Forms.Button()
        Me.ChW = New System.Windows.Forms.CheckBox()
        Me.ChRex = New System.Windows.Forms.CheckBox()
        Me.ChCase = New System.Windows.Forms.CheckBox()
        Me.LV = New System.Windows.Forms.ListView()
        Me.PConvert = New System.Windows.Forms.FlowLayoutPanel()
        Me.LEncode = New System.Windows.Forms.Label()
        Me.CmbEncode = New System.Windows.Forms.ComboBox()
        Me.LConvert = New System.Windows.Forms.Label()
        Me.CmbConvert = New System.Windows.Forms.ComboBox()
        Me.LSplit = New System.Windows.Forms.Label()
        Me.CmbSplit = New System.Windows.Forms.ComboBox()
        Me.LSplitChar = New System.Windows.Forms.Label()
        Me.TSplit = New System.Windows.Forms.TextBox()
        Me.LSToken = New System.Windows.Forms.Label()
        Me.TSToken = New System.Windows.Forms.TextBox()
        Me.LRows = New System.Windows.Forms.Label()
        Me.TRows = New System.Windows.Forms.TextBox()
        Me.ChVertical = New System.Windows.Forms.CheckBox()
        Me.PInsert = New System.Windows.Forms.FlowLayoutPanel()
        Me.LInsert = New System.Windows.Forms.Label()
        Me.TAddRow = New System.Windows.Forms.TextBox()
        Me.LAddText = New System.Windows.Forms.Label()
        Me.TAddText = New System.Windows.Forms.TextBox()
        Me.BAdd = New System.Windows.Forms.Button()
        Me.LVAdd = New System.Windows.Forms.ListView()
        Me.OpAddHead = New System.Windows.Forms.RadioButton()
        Me.OpAddEnd = New System.Windows.Forms.RadioButton()
        Me.OpAddRnd = New System.Windows.Forms.RadioButton()
        Me.ChAddAll = New System.Windows.Forms.CheckBox()
        Me.ChHead = New System.Windows.Forms.CheckBox()
        Me.ChEnd = New System.Windows.Forms.CheckBox()
        Me.TAdd = New System.Windows.Forms.TextBox()
        Me.PAddLine = New System.Windows.Forms.FlowLayoutPanel()
        Me.LAddLine = New System.Windows.Forms.Label()
        Me.OpAdd1 = New System.Windows.Forms.RadioButton()
        Me.OpAdd2 = New System.Windows.Forms.RadioButton()
        Me.OpAdd3 = New System.Windows.Forms.RadioButton()
        Me.OpAdd4 = New System.Windows.Forms.RadioButton()
        Me.OpAdd5 = New System.Windows.Forms.RadioButton()
        Me.OpAdd6 = New System.Windows.Forms.RadioButton()
        Me.OpAdd7 = New System.Windows.Forms.RadioButton()
        Me.OpAdd8 = New System.Windows.Forms.RadioButton()
        Me.OpAdd9 = New System.Windows.Forms.RadioButton()
        Me.OpAdd10 = New System.Windows.Forms.RadioButton()
        Me.OpAdd11 = New System.Windows.Forms.RadioButton()
        Me.OpAdd12 = New System.Windows.Forms.RadioButton()
        Me.LAdd1 = New System.Windows.Forms.Label()
        Me.TAdd1 = New System.Windows.Forms.TextBox()
        Me.LAdd2 = New System.Windows.Forms.Label()
        Me.TAdd2 = New System.Windows.Forms.TextBox()
        Me.LAdd3 = New System.Windows.Forms.Label()
        Me.TAdd3 = New System.Windows.Forms.TextBox()
        Me.LAdd4 = New System.Windows.Forms.Label()
        Me.TAdd4 = New System.Windows.Forms.TextBox()
        Me.PDelete = New System.Windows.Forms.FlowLayoutPanel()
        Me.LDelete = New System.Windows.Forms.Label()
        Me.Op1 = New System.Windows.Forms.RadioButton()
        Me.OP2 = New System.Windows.Forms.RadioButton()
        Me.Op3 = New System.Windows.Forms.RadioButton()
        Me.Op4 = New System.Windows.Forms.RadioButton()
        Me.Op5 = New System.Windows.Forms.RadioButton()
        Me.Op6 = New System.Windows.Forms.RadioButton()
        Me.TDeleteRows = New System.Windows.Forms.TextBox()
        Me.ChRevert = New System.Windows.Forms.CheckBox()
        Me.Op7 = New System.Windows.Forms.RadioButton()
        Me.TDelete2 = New System.Windows.Forms.TextBox()
        Me.TDelete3 = New System.Windows.Forms.TextBox()
        Me.Op8 = New System.Windows.Forms.RadioButton()
        Me.TDelete4 = New System.Windows.Forms.TextBox()
        Me.ChDelRow = New System.Windows.Forms.CheckBox()
        Me.ChDelEx = New System.Windows.Forms.CheckBox()
        Me.Op9 = New System.Windows.Forms.RadioButton()
        Me.Op10 = New System.Windows.Forms.RadioButton()
        Me.Op11 = New System.Windows.Forms.RadioButton()
        Me.Op12 = New System.Windows.Forms.RadioButton()
        Me.Op13 = New System.Windows.Forms.RadioButton()
        Me.Op14 = New System.Windows.Forms.RadioButton()
        Me.Op15 = New System.Windows.Forms.RadioButton()
        Me.Op16 = New System.Windows.Forms.RadioButton()
        Me.Op17 = New System.Windows.Forms.RadioButton()
        Me.TDelete5 = New System.Windows.Forms.TextBox()
        Me.ChContEx = New System.Windows.Forms.CheckBox()
        Me.Op18 = New System.Windows.Forms.RadioButton()
        Me.TDeleteW = New System.Windows.Forms.TextBox()
        Me.ChReserve = New System.Windows.Forms.CheckBox()
        Me.ChByte = New System.Windows.Forms.CheckBox()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.PTop.Name = "PTop"
        Me.PTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PTop.AutoSize = True
        Me.BSrc.Name = "BSrc"
        Me.BSrc.AutoSize = True
        Me.BSrc.Text = "源文件夹…"
        Me.LSrc.Name = "LSrc"
        Me.LSrc.AutoSize = True
        Me.LSrc.Text = ""
        Me.BOut.Name = "BOut"
        Me.BOut.AutoSize = True
        Me.BOut.Text = "输出文件夹…"
        Me.LOut.Name = "LOut"
        Me.LOut.AutoSize = True
        Me.LOut.Text = ""
        Me.CmbReplType.Name = "CmbReplType"
        Me.CmbReplType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReplType.Items.AddRange(New Object() {"查找替换", "编码转换", "插入内容", "删除", "合并分列", "分割文件", "文本转换", "添加行"})
        Me.CmbReplType.SelectedIndex = 0
        Me.BStart.Name = "BStart"
        Me.BStart.Text = "开始"
        Me.BStop.Name = "BStop"
        Me.BStop.Text = "停止"
        Me.PMain.Name = "PMain"
        Me.PMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMain.AutoScroll = True
        Me.PReplace.Name = "PReplace"
        Me.PReplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PReplace.Size = New System.Drawing.Size(440, 190)
        Me.LReplace.Name = "LReplace"
        Me.LReplace.AutoSize = True
        Me.LReplace.Text = "查找替换:"
        Me.BImport.Name = "BImport"
        Me.BImport.AutoSize = True
        Me.BImport.Text = "导入操作列表"
        Me.ChW.Name = "ChW"
        Me.ChW.AutoSize = True
        Me.ChW.Text = "全部替换"
        Me.ChRex.Name = "ChRex"
        Me.ChRex.AutoSize = True
        Me.ChRex.Text = "正则表达式"
        Me.ChCase.Name = "ChCase"
        Me.ChCase.AutoSize = True
        Me.ChCase.Text = "区分大小写"
        Me.LV.Name = "LV"
        Me.LV.View = System.Windows.Forms.View.Details
        Me.LV.FullRowSelect = True
        Me.LV.Size = New System.Drawing.Size(420, 120)
        Me.LV.Columns.Add("序号", 50)
        Me.LV.Columns.Add("查找", 180)
        Me.LV.Columns.Add("替换", 180)
        Me.PConvert.Name = "PConvert"
        Me.PConvert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PConvert.Size = New System.Drawing.Size(440, 190)
        Me.LEncode.Name = "LEncode"
        Me.LEncode.AutoSize = True
        Me.LEncode.Text = "编码转换为:"
        Me.CmbEncode.Name = "CmbEncode"
        Me.CmbEncode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEncode.Items.AddRange(New Object() {"ANSI", "Unicode", "Unicode big endian", "Utf-8"})
        Me.CmbEncode.SelectedIndex = 0
        Me.LConvert.Name = "LConvert"
        Me.LConvert.AutoSize = True
        Me.LConvert.Text = "文本转换为:"
        Me.CmbConvert.Name = "CmbConvert"
        Me.CmbConvert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbConvert.Items.AddRange(New Object() {"中文简体", "中文繁体", "半角", "全角", "全小写", "全大写"})
        Me.CmbConvert.SelectedIndex = 0
        Me.LSplit.Name = "LSplit"
        Me.LSplit.AutoSize = True
        Me.LSplit.Text = "分割文件:"
        Me.CmbSplit.Name = "CmbSplit"
        Me.CmbSplit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSplit.Width = 260
        Me.CmbSplit.Items.AddRange(New Object() {"1 按分割符", "2 按行数", "3 按字数", "4 按字数重新分段", "5 按大小(KB)"})
        Me.CmbSplit.SelectedIndex = 1
        Me.LSplitChar.Name = "LSplitChar"
        Me.LSplitChar.AutoSize = True
        Me.LSplitChar.Text = "分割符:"
        Me.TSplit.Name = "TSplit"
        Me.TSplit.Text = "|"
        Me.LSToken.Name = "LSToken"
        Me.LSToken.AutoSize = True
        Me.LSToken.Text = "行数/字数/KB:"
        Me.TSToken.Name = "TSToken"
        Me.TSToken.Text = "100"
        Me.LRows.Name = "LRows"
        Me.LRows.AutoSize = True
        Me.LRows.Text = "合并分列 每行项数:"
        Me.TRows.Name = "TRows"
        Me.TRows.Text = "3"
        Me.ChVertical.Name = "ChVertical"
        Me.ChVertical.AutoSize = True
        Me.ChVertical.Text = "竖排(上为行数)"
        Me.PInsert.Name = "PInsert"
        Me.PInsert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PInsert.Size = New System.Drawing.Size(440, 220)
        Me.LInsert.Name = "LInsert"
        Me.LInsert.AutoSize = True
        Me.LInsert.Text = "插入内容 行号:"
        Me.TAddRow.Name = "TAddRow"
        Me.TAddRow.Text = "1"
        Me.TAddRow.Width = 40
        Me.LAddText.Name = "LAddText"
        Me.LAddText.AutoSize = True
        Me.LAddText.Text = "内容(\r另起一行):"
        Me.TAddText.Name = "TAddText"
        Me.TAddText.Width = 120
        Me.BAdd.Name = "BAdd"
        Me.BAdd.AutoSize = True
        Me.BAdd.Text = "添加"
        Me.LVAdd.Name = "LVAdd"
        Me.LVAdd.View = System.Windows.Forms.View.Details
        Me.LVAdd.FullRowSelect = True
        Me.LVAdd.Size = New System.Drawing.Size(420, 100)
        Me.LVAdd.Columns.Add("行号", 60)
        Me.LVAdd.Columns.Add("内容", 340)
        Me.OpAddHead.Name = "OpAddHead"
        Me.OpAddHead.AutoSize = True
        Me.OpAddHead.Checked = True
        Me.OpAddHead.Text = "行首"
        Me.OpAddEnd.Name = "OpAddEnd"
        Me.OpAddEnd.AutoSize = True
        Me.OpAddEnd.Text = "行尾"
        Me.OpAddRnd.Name = "OpAddRnd"
        Me.OpAddRnd.AutoSize = True
        Me.OpAddRnd.Text = "随机位置"
        Me.ChAddAll.Name = "ChAddAll"
        Me.ChAddAll.AutoSize = True
        Me.ChAddAll.Text = "每行都插入"
        Me.ChHead.Name = "ChHead"
        Me.ChHead.AutoSize = True
        Me.ChHead.Text = "首行插入"
        Me.ChEnd.Name = "ChEnd"
        Me.ChEnd.AutoSize = True
        Me.ChEnd.Text = "末行插入"
        Me.TAdd.Name = "TAdd"
        Me.TAdd.Width = 200
        Me.PAddLine.Name = "PAddLine"
        Me.PAddLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAddLine.Size = New System.Drawing.Size(440, 220)
        Me.LAddLine.Name = "LAddLine"
        Me.LAddLine.AutoSize = True
        Me.LAddLine.Text = "添加行:"
        Me.OpAdd1.Name = "OpAdd1"
        Me.OpAdd1.AutoSize = True
        Me.OpAdd1.Checked = True
        Me.OpAdd1.Text = "在第几行处加行"
        Me.OpAdd2.Name = "OpAdd2"
        Me.OpAdd2.AutoSize = True
        Me.OpAdd2.Text = "在倒数第几行后加行"
        Me.OpAdd3.Name = "OpAdd3"
        Me.OpAdd3.AutoSize = True
        Me.OpAdd3.Text = "在含查找内容的行后加行"
        Me.OpAdd4.Name = "OpAdd4"
        Me.OpAdd4.AutoSize = True
        Me.OpAdd4.Text = "在含查找内容的行前加行"
        Me.OpAdd5.Name = "OpAdd5"
        Me.OpAdd5.AutoSize = True
        Me.OpAdd5.Text = "在查找内容后插入"
        Me.OpAdd6.Name = "OpAdd6"
        Me.OpAdd6.AutoSize = True
        Me.OpAdd6.Text = "在查找内容前插入"
        Me.OpAdd7.Name = "OpAdd7"
        Me.OpAdd7.AutoSize = True
        Me.OpAdd7.Text = "文件名作首行"
        Me.OpAdd8.Name = "OpAdd8"
        Me.OpAdd8.AutoSize = True
        Me.OpAdd8.Text = "文件名作末行"
        Me.OpAdd9.Name = "OpAdd9"
        Me.OpAdd9.AutoSize = True
        Me.OpAdd9.Text = "加首行和末行"
        Me.OpAdd10.Name = "OpAdd10"
        Me.OpAdd10.AutoSize = True
        Me.OpAdd10.Text = "在随机位置插入"
        Me.OpAdd11.Name = "OpAdd11"
        Me.OpAdd11.AutoSize = True
        Me.OpAdd11.Text = "在随机行首插入"
        Me.OpAdd12.Name = "OpAdd12"
        Me.OpAdd12.AutoSize = True
        Me.OpAdd12.Text = "加行号(起始号 位数)"
        Me.LAdd1.Name = "LAdd1"
        Me.LAdd1.AutoSize = True
        Me.LAdd1.Text = "内容/查找/起始号:"
        Me.TAdd1.Name = "TAdd1"
        Me.TAdd1.Text = ""
        Me.LAdd2.Name = "LAdd2"
        Me.LAdd2.AutoSize = True
        Me.LAdd2.Text = "加入内容/末行/位数:"
        Me.TAdd2.Name = "TAdd2"
        Me.TAdd2.Text = ""
        Me.LAdd3.Name = "LAdd3"
        Me.LAdd3.AutoSize = True
        Me.LAdd3.Text = "行号(0起):"
        Me.TAdd3.Name = "TAdd3"
        Me.TAdd3.Text = "0"
        Me.LAdd4.Name = "LAdd4"
        Me.LAdd4.AutoSize = True
        Me.LAdd4.Text = "倒数行号:"
        Me.TAdd4.Name = "TAdd4"
        Me.TAdd4.Text = "0"
        Me.PDelete.Name = "PDelete"
        Me.PDelete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PDelete.Size = New System.Drawing.Size(440, 350)
        Me.LDelete.Name = "LDelete"
        Me.LDelete.AutoSize = True
        Me.LDelete.Text = "删除:"
        Me.Op1.Name = "Op1"
        Me.Op1.AutoSize = True
        Me.Op1.Checked = True
        Me.Op1.Text = "单空行删除"
        Me.OP2.Name = "OP2"
        Me.OP2.AutoSize = True
        Me.OP2.Text = "末尾空行删除"
        Me.Op3.Name = "Op3"
        Me.Op3.AutoSize = True
        Me.Op3.Text = "单双空行删除"
        Me.Op4.Name = "Op4"
        Me.Op4.AutoSize = True
        Me.Op4.Text = "删除所有空行"
        Me.Op5.Name = "Op5"
        Me.Op5.AutoSize = True
        Me.Op5.Text = "删除头尾空行"
        Me.Op6.Name = "Op6"
        Me.Op6.AutoSize = True
        Me.Op6.Text = "删除前几行"
        Me.TDeleteRows.Name = "TDeleteRows"
        Me.TDeleteRows.Text = "1"
        Me.TDeleteRows.Width = 40
        Me.ChRevert.Name = "ChRevert"
        Me.ChRevert.AutoSize = True
        Me.ChRevert.Text = "从末尾算"
        Me.Op7.Name = "Op7"
        Me.Op7.AutoSize = True
        Me.Op7.Text = "删除第几行到第几行"
        Me.TDelete2.Name = "TDelete2"
        Me.TDelete2.Text = "1"
        Me.TDelete2.Width = 40
        Me.TDelete3.Name = "TDelete3"
        Me.TDelete3.Text = "1"
        Me.TDelete3.Width = 40
        Me.Op8.Name = "Op8"
        Me.Op8.AutoSize = True
        Me.Op8.Text = "删除匹配(正则)"
        Me.ChDelRow.Name = "ChDelRow"
        Me.ChDelRow.AutoSize = True
        Me.ChDelRow.Text = "删除整行"
        Me.ChDelEx.Name = "ChDelEx"
        Me.ChDelEx.AutoSize = True
        Me.ChDelEx.Text = "只留匹配行"
        Me.Op9.Name = "Op9"
        Me.Op9.AutoSize = True
        Me.Op9.Text = "删除数字"
        Me.Op10.Name = "Op10"
        Me.Op10.AutoSize = True
        Me.Op10.Text = "删除英文字母"
        Me.Op11.Name = "Op11"
        Me.Op11.AutoSize = True
        Me.Op11.Text = "删除英文和数字"
        Me.Op12.Name = "Op12"
        Me.Op12.AutoSize = True
        Me.Op12.Text = "保留英文字母"
        Me.Op13.Name = "Op13"
        Me.Op13.AutoSize = True
        Me.Op13.Text = "保留数字"
        Me.Op14.Name = "Op14"
        Me.Op14.AutoSize = True
        Me.Op14.Text = "保留英文和数字"
        Me.Op15.Name = "Op15"
        Me.Op15.AutoSize = True
        Me.Op15.Text = "删除中文"
        Me.Op16.Name = "Op16"
        Me.Op16.AutoSize = True
        Me.Op16.Text = "保留中文"
        Me.Op17.Name = "Op17"
        Me.Op17.AutoSize = True
        Me.Op17.Text = "按内容删除文件(正则)"
        Me.ChContEx.Name = "ChContEx"
        Me.ChContEx.AutoSize = True
        Me.ChContEx.Text = "不含时删除"
        Me.Op18.Name = "Op18"
        Me.Op18.AutoSize = True
        Me.Op18.Text = "按大小删除文件或保留前几个字"
        Me.TDeleteW.Name = "TDeleteW"
        Me.TDeleteW.Text = "100"
        Me.TDeleteW.Width = 60
        Me.ChReserve.Name = "ChReserve"
        Me.ChReserve.AutoSize = True
        Me.ChReserve.Text = "保留前几个字"
        Me.ChByte.Name = "ChByte"
        Me.ChByte.AutoSize = True
        Me.ChByte.Text = "按字节"
        Me.OFD.Filter = "文本文件|*.txt"
        Me.TDelete4.Name = "TDelete4"
        Me.TDelete5.Name = "TDelete5"
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PMain, Me.PTop})
        Me.PTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.BSrc, Me.LSrc, Me.BOut, Me.LOut, Me.CmbReplType, Me.BStart, Me.BStop})
        Me.PMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.PReplace, Me.PConvert, Me.PInsert, Me.PAddLine, Me.PDelete})
        Me.PReplace.Controls.AddRange(New System.Windows.Forms.Control() {Me.LReplace, Me.BImport, Me.ChW, Me.ChRex, Me.ChCase, Me.LV})
        Me.PConvert.Controls.AddRange(New System.Windows.Forms.Control() {Me.LEncode, Me.CmbEncode, Me.LConvert, Me.CmbConvert, Me.LSplit, Me.CmbSplit, Me.LSplitChar, Me.TSplit, Me.LSToken, Me.TSToken, Me.LRows, Me.TRows, Me.ChVertical})
        Me.PInsert.Controls.AddRange(New System.Windows.Forms.Control() {Me.LInsert, Me.TAddRow, Me.LAddText, Me.TAddText, Me.BAdd, Me.LVAdd, Me.OpAddHead, Me.OpAddEnd, Me.OpAddRnd, Me.ChAddAll, Me.ChHead, Me.ChEnd, Me.TAdd})
        Me.PAddLine.Controls.AddRange(New System.Windows.Forms.Control() {Me.LAddLine, Me.OpAdd1, Me.OpAdd2, Me.OpAdd3, Me.OpAdd4, Me.OpAdd5, Me.OpAdd6, Me.OpAdd7, Me.OpAdd8, Me.OpAdd9, Me.OpAdd10, Me.OpAdd11, Me.OpAdd12, Me.LAdd1, Me.TAdd1, Me.LAdd2, Me.TAdd2, Me.LAdd3, Me.TAdd3, Me.LAdd4, Me.TAdd4})
        Me.PDelete.Controls.AddRange(New System.Windows.Forms.Control() {Me.LDelete, Me.Op1, Me.OP2, Me.Op3, Me.Op4, Me.Op5, Me.Op6, Me.TDeleteRows, Me.ChRevert, Me.Op7, Me.TDelete2, Me.TDelete3, Me.Op8, Me.TDelete4, Me.ChDelRow, Me.ChDelEx, Me.Op9, Me.Op10, Me.Op11, Me.Op12, Me.Op13, Me.Op14, Me.Op15, Me.Op16, Me.Op17, Me.TDelete5, Me.ChContEx, Me.Op18, Me.TDeleteW, Me.ChReserve, Me.ChByte})
        Me.ClientSize = New System.Drawing.Size(920, 680)
        Me.Tag = "文本批量处理"
        Me.Text = "文本批量处理"
    End Sub

    Friend WithEvents PTop As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents BSrc As System.Windows.Forms.Button
    Friend WithEvents LSrc As System.Windows.Forms.Label
    Friend WithEvents BOut As System.Windows.Forms.Button
    Friend WithEvents LOut As System.Windows.Forms.Label
    Friend WithEvents CmbReplType As System.Windows.Forms.ComboBox
    Friend WithEvents BStart As System.Windows.Forms.Button
    Friend WithEvents BStop As System.Windows.Forms.Button
    Friend WithEvents PMain As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PReplace As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LReplace As System.Windows.Forms.Label
    Friend WithEvents BImport As System.Windows.Forms.Button
    Friend WithEvents ChW As System.Windows.Forms.CheckBox
    Friend WithEvents ChRex As System.Windows.Forms.CheckBox
    Friend WithEvents ChCase As System.Windows.Forms.CheckBox
    Friend WithEvents LV As System.Windows.Forms.ListView
    Friend WithEvents PConvert As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LEncode As System.Windows.Forms.Label
    Friend WithEvents CmbEncode As System.Windows.Forms.ComboBox
    Friend WithEvents LConvert As System.Windows.Forms.Label
    Friend WithEvents CmbConvert As System.Windows.Forms.ComboBox
    Friend WithEvents LSplit As System.Windows.Forms.Label
    Friend WithEvents CmbSplit As System.Windows.Forms.ComboBox
    Friend WithEvents LSplitChar As System.Windows.Forms.Label
    Friend WithEvents TSplit As System.Windows.Forms.TextBox
    Friend WithEvents LSToken As System.Windows.Forms.Label
    Friend WithEvents TSToken As System.Windows.Forms.TextBox
    Friend WithEvents LRows As System.Windows.Forms.Label
    Friend WithEvents TRows As System.Windows.Forms.TextBox
    Friend WithEvents ChVertical As System.Windows.Forms.CheckBox
    Friend WithEvents PInsert As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LInsert As System.Windows.Forms.Label
    Friend WithEvents TAddRow As System.Windows.Forms.TextBox
    Friend WithEvents LAddText As System.Windows.Forms.Label
    Friend WithEvents TAddText As System.Windows.Forms.TextBox
    Friend WithEvents BAdd As System.Windows.Forms.Button
    Friend WithEvents LVAdd As System.Windows.Forms.ListView
    Friend WithEvents OpAddHead As System.Windows.Forms.RadioButton
    Friend WithEvents OpAddEnd As System.Windows.Forms.RadioButton
    Friend WithEvents OpAddRnd As System.Windows.Forms.RadioButton
    Friend WithEvents ChAddAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChHead As System.Windows.Forms.CheckBox
    Friend WithEvents ChEnd As System.Windows.Forms.CheckBox
    Friend WithEvents TAdd As System.Windows.Forms.TextBox
    Friend WithEvents PAddLine As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LAddLine As System.Windows.Forms.Label
    Friend WithEvents OpAdd1 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd2 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd3 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd4 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd5 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd6 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd7 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd8 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd9 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd10 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd11 As System.Windows.Forms.RadioButton
    Friend WithEvents OpAdd12 As System.Windows.Forms.RadioButton
    Friend WithEvents LAdd1 As System.Windows.Forms.Label
    Friend WithEvents TAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents LAdd2 As System.Windows.Forms.Label
    Friend WithEvents TAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents LAdd3 As System.Windows.Forms.Label
    Friend WithEvents TAdd3 As System.Windows.Forms.TextBox
    Friend WithEvents LAdd4 As System.Windows.Forms.Label
    Friend WithEvents TAdd4 As System.Windows.Forms.TextBox
    Friend WithEvents PDelete As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LDelete As System.Windows.Forms.Label
    Friend WithEvents Op1 As System.Windows.Forms.RadioButton
    Friend WithEvents OP2 As System.Windows.Forms.RadioButton
    Friend WithEvents Op3 As System.Windows.Forms.RadioButton
    Friend WithEvents Op4 As System.Windows.Forms.RadioButton
    Friend WithEvents Op5 As System.Windows.Forms.RadioButton
    Friend WithEvents Op6 As System.Windows.Forms.RadioButton
    Friend WithEvents TDeleteRows As System.Windows.Forms.TextBox
    Friend WithEvents ChRevert As System.Windows.Forms.CheckBox
    Friend WithEvents Op7 As System.Windows.Forms.RadioButton
    Friend WithEvents TDelete2 As System.Windows.Forms.TextBox
    Friend WithEvents TDelete3 As System.Windows.Forms.TextBox
    Friend WithEvents Op8 As System.Windows.Forms.RadioButton
    Friend WithEvents TDelete4 As System.Windows.Forms.TextBox
    Friend WithEvents ChDelRow As System.Windows.Forms.CheckBox
    Friend WithEvents ChDelEx As System.Windows.Forms.CheckBox
    Friend WithEvents Op9 As System.Windows.Forms.RadioButton
    Friend WithEvents Op10 As System.Windows.Forms.RadioButton
    Friend WithEvents Op11 As System.Windows.Forms.RadioButton
    Friend WithEvents Op12 As System.Windows.Forms.RadioButton
    Friend WithEvents Op13 As System.Windows.Forms.RadioButton
    Friend WithEvents Op14 As System.Windows.Forms.RadioButton
    Friend WithEvents Op15 As System.Windows.Forms.RadioButton
    Friend WithEvents Op16 As System.Windows.Forms.RadioButton
    Friend WithEvents Op17 As System.Windows.Forms.RadioButton
    Friend WithEvents TDelete5 As System.Windows.Forms.TextBox
    Friend WithEvents ChContEx As System.Windows.Forms.CheckBox
    Friend WithEvents Op18 As System.Windows.Forms.RadioButton
    Friend WithEvents TDeleteW As System.Windows.Forms.TextBox
    Friend WithEvents ChReserve As System.Windows.Forms.CheckBox
    Friend WithEvents ChByte As System.Windows.Forms.CheckBox
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
End Class
