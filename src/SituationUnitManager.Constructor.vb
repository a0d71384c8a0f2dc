' Builds the form through InitializeComponent, declares public state shared across the partial
' class, and on disposal releases designer components before the base form.
Imports System.Data.OleDb
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public pi As Double = Math.PI
    Public myObjects As New Hashtable
    ''' <summary>
    ''' The upper bound is inclusive, so this array holds two elements, indexes 0 and 1.
    ''' </summary>
    Public situationDates(1) As googleObjects
    Public curTail As New Hashtable
    Public googleLockout As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, this runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
