' Declares part of a designer-generated Windows Form and adds private fields that its other
' partial parts share.
Imports MySql.Data.MySqlClient
Imports WMIRS_Interaction.WMIRS_Interact
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CAPF122
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim makes these fields private; until set, the Date is DateTime.MinValue, the strings are
    ''' Nothing and the integer is zero.
    ''' </summary>
    Dim dtz As Date
    Dim c122Value As String
    Dim incident As String
    Dim wingCnt As Integer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
