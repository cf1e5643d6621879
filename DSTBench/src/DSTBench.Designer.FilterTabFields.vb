' Declares, as fields of the DSTBench form, the controls for a login strip, a centre top bar and a
' set of tab pages, two of which hold rows of numbered selection buttons. Every field is declared
' WithEvents, so any method whose Handles clause names a field is attached to that control's
' events when the field is assigned and detached when it is replaced. Until assigned, each field
' is Nothing.
Imports Microsoft.Win32
Imports MaterialSkin
Imports MaterialSkin.Controls
Imports System.Net.Mail

Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The MaterialSkin fields are Private, so only code inside DSTBench can reach them, while the
    ''' plain WinForms fields are Friend and can be used anywhere in the assembly.
    ''' </summary>
    Private WithEvents MTXT_Pass As MaterialSkin.Controls.MaterialSingleLineTextField
    Private WithEvents MTXT_Email As MaterialSkin.Controls.MaterialSingleLineTextField
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Private WithEvents MCHK_AlredyRegistrered As MaterialSkin.Controls.MaterialCheckBox
    Private WithEvents MBTN_GetLicense_Step1 As MaterialSkin.Controls.MaterialRaisedButton
    Private WithEvents materialProgressBar1 As MaterialSkin.Controls.MaterialProgressBar
    Private WithEvents MLBL_Email As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents Pnl_Center_TopBar As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TabPage field holds no page by itself; it stays Nothing until an instance is assigned to
    ''' it.
    ''' </summary>
    Friend WithEvents TabPageCFG As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCMD As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_CMD As System.Windows.Forms.Panel
    Friend WithEvents TabPageNetwork As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSearch As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLetter As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePartition As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLogicalVolume As System.Windows.Forms.TabPage
    Friend WithEvents TabPageDeviceNumber As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBusType As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' The bus buttons run from 0 to 20, twenty-one fields in all, declared one by one rather than
    ''' as an array, so code that treats them as a group must name each field or reach them through
    ''' a container's Controls collection.
    ''' </summary>
    Friend WithEvents BusSelectButton0 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton1 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton2 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton3 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton4 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton5 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton6 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton7 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton8 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton9 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton10 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton11 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton12 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton13 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton14 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton15 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton16 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton17 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton18 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton19 As System.Windows.Forms.Button
    Friend WithEvents BusSelectButton20 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Lnk_Clear_Bus As System.Windows.Forms.LinkLabel
    Friend WithEvents Lnk_Reload_Bus As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPageMediumType As System.Windows.Forms.TabPage
    Friend WithEvents TabPageMediumType_FlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' The medium-type buttons run from 0 to 6, seven fields in all. Adding a button means
    ''' declaring a new numbered field here, because no collection holds them.
    ''' </summary>
    Friend WithEvents MediumTypeButton0 As System.Windows.Forms.Button
    Friend WithEvents MediumTypeButton1 As System.Windows.Forms.Button
    Friend WithEvents MediumTypeButton2 As System.Windows.Forms.Button
    Friend WithEvents MediumTypeButton3 As System.Windows.Forms.Button
    Friend WithEvents MediumTypeButton4 As System.Windows.Forms.Button
    Friend WithEvents MediumTypeButton5 As System.Windows.Forms.Button
    Friend WithEvents MediumTypeButton6 As System.Windows.Forms.Button
End Class
