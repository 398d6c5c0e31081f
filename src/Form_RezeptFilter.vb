' Declares the fields of a Windows Forms form: one private string, a block of controls, a ToolTip
' and a component container. The class is Partial, so any other declaration of Form_RezeptFilter
' in the project merges into this one, and its methods share these fields. The DesignerGenerated
' attribute tells the Windows Forms designer that it manages this class. Because every control is
' a Friend WithEvents field, code anywhere in the same assembly can read and replace it, and
' methods with Handles clauses attach to its events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_RezeptFilter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FilterNewName is Private, so only code in this class can read or set it, including code in
    ''' its other partial declarations. Like any String field, it starts as Nothing until something
    ''' assigns it.
    ''' </summary>
    Private FilterNewName As String

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Each WithEvents field below keeps its Handles-bound event handlers with whatever object it
    ''' currently holds. Assigning a new control moves those handlers to the new instance, and
    ''' assigning Nothing detaches them. Keep that in mind before swapping controls at run time.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetReadAdmin As System.Windows.Forms.Button
    Friend WithEvents btnSetSaveAdmin As System.Windows.Forms.Button
    Friend WithEvents btnSetRead As System.Windows.Forms.Button
    Friend WithEvents btnSetSave As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtReCode As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtKubun As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTensu As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnTextSet As System.Windows.Forms.Button
    Friend WithEvents txtTextStr As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnLimit As System.Windows.Forms.Button
    Friend WithEvents txtLimitStr As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlTensuControl As System.Windows.Forms.Panel
    ''' <summary>
    ''' These three radio buttons are separate fields with no grouping declared here. Which of them
    ''' can be checked together depends on the container each one is placed in when the form is
    ''' built.
    ''' </summary>
    Friend WithEvents rdiTensuUnder As System.Windows.Forms.RadioButton
    Friend WithEvents rdiTensuOver As System.Windows.Forms.RadioButton
    Friend WithEvents rdiTensuMatch As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbSyu As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectSet As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' lsvSelectList is a ListView field. Its columns, items and selection mode are not set by this
    ''' declaration, only its type and the ability to handle its events.
    ''' </summary>
    Friend WithEvents lsvSelectList As System.Windows.Forms.ListView
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUnMatch1 As System.Windows.Forms.CheckBox
    Friend WithEvents rdiOr1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdiAnd1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblNavi1 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSuu1 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtRyo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblItemName1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTenken As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNikkei As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyoki As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMemo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTenEd As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTenSt As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rdiHoMatch As System.Windows.Forms.RadioButton
    Friend WithEvents rdiHoInclude As System.Windows.Forms.RadioButton
    Friend WithEvents txtHo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtKo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents rdiKa2Multi As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ToolTip1 is a component rather than a control. Declaring it WithEvents still lets methods in
    ''' this class handle its events, just like the controls above.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' components is Private and not WithEvents, unlike the control fields. So it cannot be the
    ''' target of a Handles clause and is not visible outside this class. Its IContainer type only
    ''' allows adding, removing and disposing components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

End Class
