''' <summary>
''' A user control whose single combo box is stretched to fill the control on load. The box is
''' filled with chart group items read through GetData for the saved language. It stays empty until
''' the owner calls addChartGroupData.
''' </summary>
Public Class ChartGroupComboBox
    Dim Lang As String
    Dim ChartGroupData As GetData
    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Applies the same fill-the-control layout as Load, so the combo box keeps matching the
    ''' control's size.
    ''' </summary>
    Private Sub ChartGroupComboBox_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs)
        ComboBox1.Top = 0
        ComboBox1.Left = 0
        ComboBox1.Width = Me.Width
        ComboBox1.Height = Me.Height

    End Sub

    Private Sub ChartGroupComboBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Top = 0
        ComboBox1.Left = 0
        ComboBox1.Width = Me.Width
        ComboBox1.Height = Me.Height
    End Sub

    ''' <summary>
    ''' Converts the saved language setting through getGroupContext and binds the returned items.
    ''' Each item shows its LI_Context text and gives its LI_Cde code as the selected value.
    ''' </summary>
    Public Sub addChartGroupData()
        Lang = PublicFunction.getGroupContext("en", "Language", My.Settings.SLang)
        ChartGroupData = New GetData
        Me.ComboBox1.DataSource = ChartGroupData.getLanguageItem("chartgroup", Lang)
        Me.ComboBox1.DisplayMember = "LI_Context"
        Me.ComboBox1.ValueMember = "LI_Cde"
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
End Class
