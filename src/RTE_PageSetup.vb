' Shows the standard page setup dialog for a TextControl, filled in from the section format at the
' selection, and writes the margins, paper size and orientation back on OK. GetTxPaperSize matches
' the control's page size to one of the default printer's paper sizes so the dialog can preselect
' it. Both sides work in hundredths of an inch, which pageSetup_Click sets on the control before
' reading any value.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports TXTextControl

Public Class RTE_PageSetup
     
    ''' <summary>
    ''' Creates and displays a PageSetupDialog.
    ''' </summary>
    ''' <param name="tc">TextControl instance</param>

    Public Shared Sub pageSetup_Click(ByVal tc As TextControl)
        Dim pageSetupDialog As New PageSetupDialog()
        ' The new PrintDocument gives the dialog page and printer settings to show and edit.
        pageSetupDialog.Document = New PrintDocument()

        ' Hundredths of an inch is the unit of Margins and PaperSize, so values pass between the
        ' two sides without conversion.
        tc.PageUnit = MeasuringUnit.HundredthsOfAnInch
        ' Lets the dialog show millimetres where the system is metric, while the values it returns
        ' stay in hundredths.
        pageSetupDialog.EnableMetric = True

        ' If no printer paper matches, Nothing is assigned here.
        pageSetupDialog.PageSettings.PaperSize = GetTxPaperSize(tc.Selection.SectionFormat.PageSize, tc.Selection.SectionFormat.Landscape)
        Dim margins As Margins = pageSetupDialog.PageSettings.Margins

        Dim txMargins As PageMargins = tc.Selection.SectionFormat.PageMargins
        ' CType rounds each margin to a whole hundredth, for example 78.7 becomes 79.
        margins.Top = CType(txMargins.Top, Integer)
        margins.Right = CType(txMargins.Right, Integer)
        margins.Bottom = CType(txMargins.Bottom, Integer)
        margins.Left = CType(txMargins.Left, Integer)
        pageSetupDialog.PageSettings.Landscape = tc.Selection.SectionFormat.Landscape

        If pageSetupDialog.ShowDialog() = DialogResult.OK Then
            margins = pageSetupDialog.PageSettings.Margins
            txMargins.Top = margins.Top
            txMargins.Right = margins.Right
            txMargins.Bottom = margins.Bottom
            txMargins.Left = margins.Left
            ' The paper's dimensions are written while Landscape is False, and the chosen
            ' orientation is applied afterwards.
            tc.Selection.SectionFormat.Landscape = False
            tc.Selection.SectionFormat.PageSize.Height = pageSetupDialog.PageSettings.PaperSize.Height
            tc.Selection.SectionFormat.PageSize.Width = pageSetupDialog.PageSettings.PaperSize.Width
            tc.Selection.SectionFormat.Landscape = pageSetupDialog.PageSettings.Landscape
        End If

    End Sub

    ''' <summary>
    ''' Get the Printer PageSize which matched to the PageSize from TextControl
    ''' </summary>
    ''' <param name="pgSize">PageSize</param>
    ''' <param name="bLandscape">Landscape</param>
    ''' <returns>PaperSize</returns>
    Private Shared Function GetTxPaperSize(ByVal pgSize As PageSize, ByVal bLandscape As Boolean) As PaperSize
        ' A new PrintDocument uses the default printer, so only that printer's paper list is
        ' searched.
        Dim doc As New PrintDocument()
        If bLandscape Then
            ' Height and width are swapped for a landscape page before it is compared with the
            ' printer's paper sizes.
            pgSize = New PageSize(pgSize.Height, pgSize.Width)
        End If

        For Each printerPaperSize As PaperSize In doc.PrinterSettings.PaperSizes
            ' Each side is rounded and may differ by one hundredth, so a page of 850.4 by 1100.6
            ' becomes 850 by 1101 and matches an 850 by 1100 paper. The first match wins.
            If Math.Abs(printerPaperSize.Height - Math.Round(pgSize.Height)) <= 1 AndAlso Math.Abs(printerPaperSize.Width - Math.Round(pgSize.Width)) <= 1 Then
                Return printerPaperSize
            End If
        Next
        Return Nothing
    End Function

End Class
