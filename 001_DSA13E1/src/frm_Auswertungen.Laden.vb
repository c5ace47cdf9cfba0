' Lays out the evaluation form when it loads and wires its close, help and button-press handlers.
' The Load handler pins the form to the screen's top-left corner and places the chart. It then
' gives seven data grids the same navy header style, black single-line borders and hidden row
' headers, sizing most of them from ScreenWidth and ScreenHeight. Several grids get identical
' bounds, so they stack in the same area. The close button and the MouseDown of four function
' buttons both call Reset_Form, so the form is reset before it hides and before those buttons'
' click handling.
Imports PdfSharp
Imports Ionic.Zip
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Class frm_Auswertungen
    Inherits System.Windows.Forms.Form

    Private Sub btn_Schließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Schließen.Click
        ' Reset_Form runs before hiding, so the next time this form instance is shown it starts
        ' from the reset state rather than the last evaluation.
        Reset_Form()
        ' Hiding instead of closing keeps the form instance and its configured grids alive for the
        ' next Show.
        Me.Hide()
    End Sub

    Private Sub frm_Auswertungen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pins the form to the top-left corner so the absolute grid coordinates below, which are
        ' derived from the screen dimensions, line up with the visible screen.
        Me.Location = New Point(0, 0)

        With Chart
            ' The chart uses the same top offset of 87 pixels as most grids, leaving the strip
            ' above it free.
            .Location = New Point(1, 87)
            .Size = New Size(1347, 555)
        End With

        ' ---------------------------------------------------------------------------------------------
        ' Großes Datagrid für AK-Aufstellung Prüfer'
        ' ---------------------------------------------------------------------------------------------

        With DaGr_Prüfer.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            ' The bold header font is built from DaGr_AKs's font, so every grid except the match
            ' matrix follows that grid's font family and size.
            .Font = New Font(DaGr_AKs.Font, FontStyle.Bold)
        End With
        With DaGr_Prüfer
            .Location = New Point(400, 87)
            ' Height is the screen height minus 155 pixels, e.g. 1080 - 155 = 925. The fixed width
            ' of 760 at x = 400 makes this grid narrower than the full-width ones.
            .Size = New Size(760, ScreenHeight - 155)
            .Name = "Abnahme Prüfer"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
            ' Full-row selection with MultiSelect off means at most one whole row is selected at a
            ' time.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        ' ---------------------------------------------------------------------------------------------
        ' Großes Datagrid für AK-Aufstellung allg.'
        ' ---------------------------------------------------------------------------------------------

        With DaGr_AKs.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_AKs.Font, FontStyle.Bold)
        End With
        With DaGr_AKs
            .Location = New Point(1, 87)
            ' Width leaves a 10-pixel margin, e.g. 1920 - 10 = 1910. The same bounds are reused by
            ' DaGr_Urkunden_DSA, its bicolor variant and DaGr_Urkunden_MK, so these four grids
            ' overlap exactly.
            .Size = New Size(ScreenWidth - 10, ScreenHeight - 155)
            .Name = "AK-Tabelle"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        ' ---------------------------------------------------------------------------------------------
        ' Großes Datagrid für Urkunden und Rückseiten
        ' ---------------------------------------------------------------------------------------------

        With DaGr_Urkunden_DSA.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_AKs.Font, FontStyle.Bold)
        End With
        With DaGr_Urkunden_DSA
            .Location = New Point(1, 87)
            .Size = New Size(ScreenWidth - 10, ScreenHeight - 155)
            .Name = "AK-Tabelle"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With DaGr_Urkunden_DSA_bicolor.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_AKs.Font, FontStyle.Bold)
        End With
        With DaGr_Urkunden_DSA_bicolor
            .Location = New Point(1, 87)
            .Size = New Size(ScreenWidth - 10, ScreenHeight - 155)
            .Name = "DSA bicolor-Tabelle"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        ' ---------------------------------------------------------------------------------------------
        ' Großes Datagrid für Mannschaftswertungen offen'
        ' ---------------------------------------------------------------------------------------------

        With DaGr_Mannschaftwertung.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_AKs.Font, FontStyle.Bold)
        End With
        With DaGr_Mannschaftwertung
            ' Same position and size as DaGr_Prüfer, so these two narrower grids overlap each
            ' other.
            .Location = New Point(400, 87)
            .Size = New Size(760, ScreenHeight - 155)
            .Name = "AK-Tabelle"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        ' ---------------------------------------------------------------------------------------------
        ' Großes Datagrid für Wettkampfmatrix'
        ' ---------------------------------------------------------------------------------------------

        With DaGr_SL_Matrix.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            ' Unlike the other grids, this header font is derived from the matrix grid's own font.
            .Font = New Font(DaGr_SL_Matrix.Font, FontStyle.Bold)
        End With
        With DaGr_SL_Matrix
            .Name = "Wettkampf-Matrix"
            ' Placed 8 pixels lower than the other grids (95 instead of 87). No selection mode or
            ' MultiSelect setting is applied, so the DataGridView defaults for selection stay in
            ' effect here.
            .Location = New Point(1, 95)
            .Size = New Size(ScreenWidth - 10, ScreenHeight - 155)
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
        End With

        ' ---------------------------------------------------------------------------------------------
        ' Großes Datagrid für Urkunden der Mehrkampftabelle'
        ' ---------------------------------------------------------------------------------------------

        With DaGr_Urkunden_MK.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_AKs.Font, FontStyle.Bold)
        End With
        With DaGr_Urkunden_MK
            .Location = New Point(1, 87)
            .Size = New Size(ScreenWidth - 10, ScreenHeight - 155)
            .Name = "MK Urkunden Tabelle"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With
    End Sub

    Private Sub cmd_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Hilfe.Click
        ' The beep gives audible feedback before the help file at ProgVariablen.PfadHilfedatei
        ' opens at topic id 45.
        Beep()
        Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "45")
    End Sub

    ''' <summary>
    ''' MouseDown fires before Click, so Reset_Form runs before any click handling of these four
    ''' buttons.
    ''' </summary>
    Private Sub Backcolor_zurücksetzen(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_Urkunden.MouseDown, btn_AKs.MouseDown, btn_Aks_mitUrkunden.MouseDown, btn_Disziplinenverteilung.MouseDown
        Reset_Form()
    End Sub
End Class
