' Declares fields of the DSTBench form for panels, labels, a Windows Forms timer, Material labels,
' a Material list view with column headers, and a grid text column. Because each field is
' WithEvents, it can be named in a Handles clause, and assigning a new control to it moves those
' handlers to that control.
Imports MaterialSkin
Imports MaterialSkin.Controls

Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend fields can be reached from any code in the same assembly, not only from this form.
    ''' </summary>
    Friend WithEvents Panel7 As Panel

    Friend WithEvents Pnl_Chart_Labels As Panel
    Friend WithEvents Pnl_Info_Right_Row1 As Panel
    Friend WithEvents Lbl_Info_Right_Row1_Label2 As Label
    Friend WithEvents Lbl_Info_Right_Row1_Label1 As Label
    Friend WithEvents Pnl_Info_Right_Row2 As Panel
    Friend WithEvents Lbl_Info_Right_Row2_Label2 As Label
    Friend WithEvents Lbl_Info_Right_Row2_Label1 As Label

    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch controls
    ''' directly, and it fires only while Enabled.
    ''' </summary>
    Friend WithEvents tiHideMGridScrollBar As System.Windows.Forms.Timer
    Friend WithEvents Lbl_AutoLogin As Label

    Friend WithEvents Panel11 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label3 As Label

    Friend WithEvents Pnl_Details_Col6 As Panel
    Friend WithEvents Pnl_Container_Letters As Panel
    Friend WithEvents Pnl_Container_Partitions As Panel
    Friend WithEvents Pnl_Container_Volumes As Panel

    Private WithEvents MLBL_Email2 As MaterialSkin.Controls.MaterialLabel
    Private WithEvents MLBL_Email3 As MaterialSkin.Controls.MaterialLabel


    Friend WithEvents Pnl_MGrid As Panel
    ''' <summary>
    ''' Unlike the Friend fields, Private fields such as this list view can be reached only from
    ''' within this class.
    ''' </summary>
    Private WithEvents MGrid As MaterialListView
    Private WithEvents MCol_Descriptor As ColumnHeader
    Private WithEvents MCol_Units As ColumnHeader
    Friend WithEvents MCol_Childs As ColumnHeader
    Private WithEvents MCol_Size As ColumnHeader
    Private WithEvents MCol_Used As ColumnHeader
    Friend WithEvents MCol_Free As ColumnHeader
    Friend WithEvents MCol_PercentFree As ColumnHeader


    Friend WithEvents Pnl_TabBench_Top_Labels As Panel
    Friend WithEvents pnl_HideInfo As Panel
    ''' <summary>
    ''' A DataGridViewTextBoxColumn shows its cells as text and edits them in a text box.
    ''' </summary>
    Friend WithEvents COL_CommandName As DataGridViewTextBoxColumn

#Disable Warning IDE1006
End Class
#Enable Warning IDE1006
