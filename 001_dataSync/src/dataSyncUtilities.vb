Imports System.Drawing.Printing

''' <summary>
''' Helpers the form imports (Form1.DataSync.vb): the countdown's time format and grid printing.
''' </summary>
Public Module dataSyncUtilities

    ''' <summary>
    ''' Pads one part of a time to two digits, so 7 hours, 5 minutes and 3 seconds read 07:05:03.
    ''' </summary>
    Public Function FixTimeVal(ByVal strTimeVal As String) As String

        Return strTimeVal.PadLeft(2, "0"c)

    End Function

    ''' <summary>
    ''' Prints a grid on the default printer: the title, the column headers, then every row as
    ''' the grid shows it, with the columns scaled to the page width and further pages as needed.
    ''' </summary>
    Public Class PrintDGV

        Public Shared Sub Print_DataGridView(ByVal dgvPrint As DataGridView, ByVal strTitle As String)

            Dim intRow As Integer = 0
            Dim prnGrid As New PrintDocument

            prnGrid.DocumentName = strTitle
            AddHandler prnGrid.PrintPage, _
                Sub(sender As Object, e As PrintPageEventArgs)
                    ' The page is drawn in points (72 to the inch); its margins come in hundredths
                    ' of an inch.
                    e.Graphics.PageUnit = GraphicsUnit.Point
                    Dim rctPage As New RectangleF(e.MarginBounds.Left * 0.72F, e.MarginBounds.Top * 0.72F, _
                                                  e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
                    Dim fntBold As New Font(dgvPrint.Font, FontStyle.Bold)
                    Dim sngLine As Single = dgvPrint.Font.GetHeight(e.Graphics) + 3
                    Dim sngTop As Single = rctPage.Top
                    Dim colsPrint = (From col As DataGridViewColumn In dgvPrint.Columns _
                                     Where col.Visible Order By col.DisplayIndex).ToList
                    Dim sngScale As Single = rctPage.Width / colsPrint.Sum(Function(col) col.Width)

                    ' The title and the headers are repeated on every page.
                    e.Graphics.DrawString(strTitle, fntBold, Brushes.Black, rctPage.Left, sngTop)
                    sngTop += sngLine * 2
                    Dim sngLeft As Single = rctPage.Left
                    For Each col In colsPrint
                        e.Graphics.DrawString(col.HeaderText, fntBold, Brushes.Black, _
                                              New RectangleF(sngLeft, sngTop, col.Width * sngScale, sngLine))
                        sngLeft += col.Width * sngScale
                    Next
                    sngTop += sngLine

                    ' intRow carries on from the last page; the new row a grid may show at its end
                    ' is left out.
                    While intRow < dgvPrint.Rows.Count
                        If Not dgvPrint.Rows(intRow).IsNewRow Then
                            ' A row is as tall as its longest cell needs, so every cell prints whole.
                            Dim rowPrint As DataGridViewRow = dgvPrint.Rows(intRow)
                            Dim sngRow As Single = Math.Max(sngLine, colsPrint.Max(Function(col) _
                                e.Graphics.MeasureString(Convert.ToString(rowPrint.Cells(col.Index).FormattedValue), _
                                                         dgvPrint.Font, CInt(col.Width * sngScale)).Height + 3))
                            If sngTop + sngRow > rctPage.Bottom Then
                                e.HasMorePages = True
                                Exit Sub
                            End If
                            sngLeft = rctPage.Left
                            For Each col In colsPrint
                                e.Graphics.DrawString(Convert.ToString(rowPrint.Cells(col.Index).FormattedValue), _
                                                      dgvPrint.Font, Brushes.Black, _
                                                      New RectangleF(sngLeft, sngTop, col.Width * sngScale, sngRow))
                                sngLeft += col.Width * sngScale
                            Next
                            sngTop += sngRow
                        End If
                        intRow += 1
                    End While
                End Sub

            prnGrid.Print()

        End Sub

    End Class

End Module
