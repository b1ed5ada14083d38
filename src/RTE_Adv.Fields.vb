<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RTE_Adv
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These state fields are not touched by the designer code. Each keeps its language default
    ''' until assigned: Boolean fields start as False and String fields start as Nothing.
    ''' </summary>
    Private BeginText As String
    ''' <summary>
    ''' The document as RTF when BeginText was taken, with its formats and images.
    ''' </summary>
    Private BeginDocument As String
    ''' <summary>
    ''' A public field, not a property. Writing it runs no code and raises no event, so anything
    ''' that shows the changed state has to be refreshed by whoever sets it. It starts as False.
    ''' </summary>
    Public IsModified As Boolean
    ''' <summary>
    ''' Nothing until assigned. VB's "=" comparison treats Nothing and "" as equal, but calling a
    ''' member such as Length on Nothing throws, so check before using it.
    ''' </summary>
    Public DocName As String
    Private rte_FileTypeFilter As String
    Private IsClosing As Boolean
    ''' <summary>
    ''' A public Boolean with no setter logic. Changing it has no immediate effect here and is only
    ''' seen by code that reads it later.
    ''' </summary>
    Public AutoLoad As Boolean
    ''' <summary>
    ''' Public and unvalidated, so any holder of the control can overwrite it at any time. It starts
    ''' as Nothing, like DocName.
    ''' </summary>
    Public FiledName As String
    Private Starttup As Boolean
    ''' <summary>
    ''' Like AutoLoad, a plain public Boolean that defaults to False. Nothing runs when it is set.
    ''' </summary>
    Public Autohide As Boolean

End Class
