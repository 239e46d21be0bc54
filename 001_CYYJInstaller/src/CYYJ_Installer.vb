Partial Public Class CYYJ_Installer
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations and GUI"

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these fields receive the controls' events.
    ''' Assigning another control to a field moves those handlers to it, and setting it to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents pnlConfig As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbViva_Org As System.Windows.Forms.RadioButton
    Friend WithEvents rbViva_PS As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms radio buttons exclude each other only within the same parent container. Moving
    ''' one of these buttons to another container changes which options can be picked together.
    ''' </summary>
    Friend WithEvents rbVic As System.Windows.Forms.RadioButton
    Friend WithEvents rbFSX As System.Windows.Forms.RadioButton
    Friend WithEvents rbFS9 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompatibility As System.Windows.Forms.Label
    Friend WithEvents btnPath_Install As System.Windows.Forms.Button
    Friend WithEvents btnPath_FS As System.Windows.Forms.Button
    Friend WithEvents tbPath_Install As System.Windows.Forms.TextBox
    Friend WithEvents tbPath_FS As System.Windows.Forms.TextBox
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents lblPath_Install As System.Windows.Forms.Label
    Friend WithEvents lblPath_FS As System.Windows.Forms.Label
    ''' <summary>
    ''' The same rule applies here: these two buttons form one exclusive choice only while they
    ''' share a parent.
    ''' </summary>
    Friend WithEvents rbUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents rbNew As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPath_AC As System.Windows.Forms.Button
    Friend WithEvents tbPath_AC As System.Windows.Forms.TextBox
    Friend WithEvents tbPath_VIVA As System.Windows.Forms.TextBox
    Friend WithEvents btnPath_VIVA As System.Windows.Forms.Button
    ''' <summary>
    ''' This label is Private, unlike the other controls, so only this class can reach it. Code
    ''' elsewhere in the assembly can reach only the Friend fields.
    ''' </summary>
    Private WithEvents lblOptions As System.Windows.Forms.Label
    Friend WithEvents chkStatic_Museum As System.Windows.Forms.CheckBox
    Friend WithEvents chkFence As System.Windows.Forms.CheckBox
    Friend WithEvents chkAirportVehicles As System.Windows.Forms.CheckBox
    Friend WithEvents lblAI As System.Windows.Forms.Label
    Friend WithEvents rbAI_VFC_Stock As System.Windows.Forms.RadioButton
    Friend WithEvents rbAI_VFC_HTAI As System.Windows.Forms.RadioButton
    Friend WithEvents chkAI_Military As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_TNG172 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_VFC As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_GA As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStatic_Helicopters As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_Courier As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_TNG152 As System.Windows.Forms.CheckBox
    Friend WithEvents lblAI_TNG As System.Windows.Forms.Label
    Friend WithEvents lblVivaBase As System.Windows.Forms.Label
    Friend WithEvents lblVivaBase_Version As System.Windows.Forms.Label
    Friend WithEvents chkVIVA As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeople As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatic_Other As System.Windows.Forms.CheckBox
    Friend WithEvents chkVehicles As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroundHandling As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelTemp As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoGates As System.Windows.Forms.CheckBox
    Friend WithEvents lblModels As System.Windows.Forms.Label
    Friend WithEvents lblCYYJ As System.Windows.Forms.Label
    Friend WithEvents chkORBX_PNW As System.Windows.Forms.CheckBox
    Friend WithEvents chkVicPlus_Comp As System.Windows.Forms.CheckBox
    Friend WithEvents chkEVIShoreline As System.Windows.Forms.CheckBox
    Friend WithEvents chkBCRoads As System.Windows.Forms.CheckBox
    Friend WithEvents chkUT As System.Windows.Forms.CheckBox
    Friend WithEvents chkSL_Backup As System.Windows.Forms.CheckBox
    Friend WithEvents lblSL_Name As System.Windows.Forms.Label
    Friend WithEvents tbSL_Name As System.Windows.Forms.TextBox

#End Region '****Variable Declarations*******


End Class 'CYYJ_Installer
