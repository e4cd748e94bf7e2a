''' <summary>
''' The slots of the user's language, built like ChartGroupComboBox: SelectedValue is the slot code.
''' </summary>
Public Class SlotComboBox
    ''' <summary>
    ''' 1 lists "all" (code 0) first; 2 leaves it out.
    ''' </summary>
    Public Property CBType As Integer = 1

    Private Sub SlotComboBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Top = 0
        ComboBox1.Left = 0
        ComboBox1.Width = Me.Width
    End Sub

    Public Sub addSlotData()
        Dim Lang As String = PublicFunction.getGroupContext("en", "Language", My.Settings.SLang)
        Me.ComboBox1.DataSource = New GetData().getSlotItem(Lang, CBType)
        Me.ComboBox1.DisplayMember = "LI_Context"
        Me.ComboBox1.ValueMember = "LI_Cde"
    End Sub
End Class
