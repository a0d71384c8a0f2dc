' Declares part of a Windows Forms form holding a period string and a component container.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AssignmentList
    Inherits System.Windows.Forms.Form

    Private currentOperiod As String

    Private components As System.ComponentModel.IContainer

End Class
