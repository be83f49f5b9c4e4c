<System.ComponentModel.Design.Serialization.DesignerSerializer(RibbonTypeSerializer, RibbonBaseTypeSerializer), _
 System.ComponentModel.Designer(RibbonDesigner, GetType(System.ComponentModel.Design.IRootDesigner))> _
Partial Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Ribbon Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tab1 = New Microsoft.Office.Tools.Ribbon.RibbonTab()
        Me.Group1 = New Microsoft.Office.Tools.Ribbon.RibbonGroup()
        Me.btnCurrency = New Microsoft.Office.Tools.Ribbon.RibbonButton()
        '
        'Tab1
        '
        Me.Tab1.Label = "Add-Ins"
        Me.Tab1.Groups.Add(Me.Group1)
        '
        'Group1
        '
        Me.Group1.Label = "Währungsrechner"
        Me.Group1.Items.Add(Me.btnCurrency)
        '
        'btnCurrency
        '
        Me.btnCurrency.Label = "Währungskurse"
        '
        'Ribbon1
        '
        Me.Tabs.Add(Me.Tab1)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btnCurrency As Microsoft.Office.Tools.Ribbon.RibbonButton

End Class
