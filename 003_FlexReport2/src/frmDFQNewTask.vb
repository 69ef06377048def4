''' <summary>
''' Builds a dialog that shows an inspection plan file's header values and its rows in a grid, and
''' collects a lot size. Load fills the phase, mode and lot-size lists from the file and from
''' settings, then calls RefreshDataView. Any later change of phase or mode reloads the grid through
''' the same method. DFQFile must be set before the form loads, since Load and every refresh read
''' it. OK closes the dialog only when the lot size is numeric.
''' </summary>
Public Class frmDFQNewTask
    Public DFQFile As String
    ''' <summary>
    ''' P1 to P5 hold the K1001, K1002, K1041, K1042 and K1022 values read on Load, so the caller
    ''' can read them once the dialog closes.
    ''' </summary>
    Public P1 As String
    Public P2 As String
    Public P3 As String
    Public P4 As String
    Public P5 As String

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        'Test is lot size is numeric
        If Not IsNumeric(comboSize.Text) Then
            MsgBox("Dimesnione lotto deve essere numerico", MsgBoxStyle.Exclamation)
            comboSize.Focus()
        Else
            ' Storing the value lets Load put it back into comboSize the next time the dialog
            ' opens.
            Call AppSettings.SaveSetting("DFQ_LastLotSize", comboSize.Text)
            Call AppSettings.SaveSettings()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmDFQNewTask_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim K_Modes() As String

        'Aggiunge file name alla form
        txtInspPlan.Text = My.Computer.FileSystem.GetName(DFQFile)

        'Carica valori Fasi in combobox
        comboFase.Items.Clear()
        ' "*" takes index 0, so the file's phases start at index 1.
        comboFase.Items.Add("*")
        Dim coll As System.Collections.ObjectModel.Collection(Of String)
        coll = DFQGetFase(DFQFile, AppSettings.GetSetting("DFQ_K_Fase"))

        'Leggi valori dquotes per label della form
        P1 = modDFQ.DFQGetK1000(DFQFile, "K1001")
        P2 = modDFQ.DFQGetK1000(DFQFile, "K1002")
        P3 = modDFQ.DFQGetK1000(DFQFile, "K1041")
        P4 = modDFQ.DFQGetK1000(DFQFile, "K1042")
        P5 = modDFQ.DFQGetK1000(DFQFile, "K1022")
        labP1.Text = P1
        labP2.Text = P2
        labP3.Text = P3
        labP4.Text = P4
        labP5.Text = P5

        Dim collectionValue As String
        For Each collectionValue In coll
            comboFase.Items.Add(collectionValue)
        Next

        ' This fires comboFase_SelectedIndexChanged, which refreshes the grid while ComboMode is
        ' still empty, so RefreshDataView sees index -1 there.
        comboFase.SelectedIndex = 0

        'Carica valori Modi in combobox
        ComboMode.Items.Add("*")
        ' Description i sits at combo index i+1 and maps to DFQ_K_Modes element i in
        ' RefreshDataView, so both settings need the same entries in the same order.
        K_Modes = AppSettings.GetSetting("DFQ_K_ModesDescription").Split(";")

        For Each collectionValue In K_Modes
            ComboMode.Items.Add(collectionValue)
        Next

        ComboMode.SelectedIndex = 0

        'Carica Lot Sizes
        K_Modes = AppSettings.GetSetting("DFQ_LotSizes").Split(";")
        For Each collectionValue In K_Modes
            comboSize.Items.Add(collectionValue)
        Next
        ' Setting Text instead of an index also shows a saved size that is not in the list.
        comboSize.Text = AppSettings.GetSetting("DFQ_LastLotSize")

        'Carica valori in datagridview
        RefreshDataView()

        txtOrder.Text = ""
        txtOrder.SelectionStart = 0
        txtOrder.SelectionLength = txtOrder.Text.Length
        txtOrder.Focus()
    End Sub
    Private Sub RefreshDataView()

        DataSet1.Tables(0).Clear()
        ' Index -1 (no mode yet) and 0 ("*") both pass "KDUMMY" with an empty mode string. With
        ' index 2, the code passes K_Modes(1), the second DFQ_K_Modes entry.
        Select Case ComboMode.SelectedIndex
            Case -1
                DFQtoDataTable(DataSet1.Tables(0), DFQFile, AppSettings.GetSetting("DFQ_K_Fase"), comboFase.Text, "KDUMMY", "")
            Case 0
                DFQtoDataTable(DataSet1.Tables(0), DFQFile, AppSettings.GetSetting("DFQ_K_Fase"), comboFase.Text, "KDUMMY", "")
            Case Else
                Dim K_Modes() As String
                K_Modes = AppSettings.GetSetting("DFQ_K_Modes").Split(";")
                DFQtoDataTable(DataSet1.Tables(0), DFQFile, AppSettings.GetSetting("DFQ_K_Fase"), comboFase.Text, K_Modes(ComboMode.SelectedIndex - 1), AppSettings.GetSetting("DFQ_K_ModesString"))
        End Select

        ' The grid binds to the table named "Table1", and the lines below assume at least nine
        ' columns.
        DataGridView1.DataSource = DataSet1
        DataGridView1.DataMember = "Table1"

        ' Columns 0 to 5 are locked, so only instrument, attribute and quantity can be edited.
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(5).ReadOnly = True

        DataGridView1.Columns(0).HeaderText = "Numero"
        DataGridView1.Columns(1).HeaderText = "Rif. Disegno"
        DataGridView1.Columns(2).HeaderText = "Descrizione"
        DataGridView1.Columns(3).HeaderText = "Nominale"
        DataGridView1.Columns(4).HeaderText = "Tol. Inf."
        DataGridView1.Columns(5).HeaderText = "Tol. Sup."
        DataGridView1.Columns(6).HeaderText = "Strumento"
        DataGridView1.Columns(7).HeaderText = "Attributo"
        DataGridView1.Columns(8).HeaderText = "Quantità"

    End Sub

    Private Sub ComboMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboMode.SelectedIndexChanged
        RefreshDataView()

    End Sub

    ''' <summary>
    ''' The grid reloads using the newly chosen phase text.
    ''' </summary>
    Private Sub comboFase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboFase.SelectedIndexChanged
        RefreshDataView()
    End Sub

End Class
