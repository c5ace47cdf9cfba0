' Writes a semicolon-separated control export of award recipients, and provides a ListView item
' sorter. Urkunden_Status_csv_erstellen collects record indices from the visible rows of the
' recipient grid. After a prompt, the save dialog and a confirmation, it writes one header line
' and one line per collected index. Each line reads the person from the shared Start.Erwerber,
' Start.Bestellungen and Start.Sportwerte arrays, all at that same index. ListViewColumnSorter
' compares ListView items by one sub-item column, as text or as dates, and then keeps, negates or
' zeroes the result according to the configured order.
Imports Ionic.Zip
Partial Public Class frm_Status
    Inherits System.Windows.Forms.Form

    Private Sub Urkunden_Status_csv_erstellen()
        Dim strOrt As String
        Dim filePath2, strDatei As String
        Dim intDS As Integer
        Dim myWriter As System.IO.StreamWriter
        Dim strPLZ As String
        Dim bydsa As Byte
        Dim listDS As New List(Of System.Int32)
        Dim strGeschlecht, strWeg, strBehindert, strFamilienname As String
        Dim DisziplinNr1, Wert1 As String
        Dim Stufe1 As String
        Dim DisziplinNr2, Wert2 As String
        Dim Stufe2 As String
        Dim DisziplinNr3, Wert3 As String
        Dim Stufe3 As String
        Dim DisziplinNr4, Wert4 As String
        Dim Stufe4 As String
        Dim AbzBiColor, AbzBronze As String
        ' Only visible rows contribute, and only while Start.flag_Einzelauswahl_Urkundendatei is
        ' False. When that flag is True nothing is collected, so the empty check below ends the
        ' method.
        For i2 = 0 To DaGr_Erwerber.RowCount - 1

            If DaGr_Erwerber.Rows(i2).Visible = True Then
                If Start.flag_Einzelauswahl_Urkundendatei = False Then
                    ' Grid column 1 holds the index used for every Start array lookup in the
                    ' export loop.
                    intDS = DaGr_Erwerber(1, i2).Value
                    listDS.Add(intDS)
                End If
            End If
        Next
        ' With nothing to export, the grid is reset through its reset button and the method
        ' returns before any dialog or file work.
        If listDS.Count = 0 Then
            MessageBox.Show("Es gibt keine Erwerber mit Urkunden zur Speicherung." & Start.lf2 &
                            "Funktion wird abgebrochen", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.btn_Reset_Grid_Erwerber.PerformClick()
            Exit Sub
        End If
        ' The help arguments attach help-file topic "125" to this prompt. Cancel resets the grid
        ' just like the empty case.
        Dim result1 As DialogResult = MessageBox.Show("Wählen Sie nun das Verzeichnis oder Speichermedium, " &
"in der die Urkunden-Exportdatei gespeichert werden soll.", Start.strPI,
MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, 0, Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "125")
        If result1 = DialogResult.Cancel Then
            Me.btn_Reset_Grid_Erwerber.PerformClick()
            Exit Sub
        End If
        strDatei = "Urkundendatei zur Kontrolle"

        With SaveFileDialog1
            .CheckPathExists = True
            .FileName = strDatei
            ' The text before the bar is the filter's display label and the text after it is the
            ' pattern, so only .csv files are listed.
            .Filter = "*.csv" & "|" & "*.csv"
            .Title = "urkundendatei speichern"
            .ValidateNames = True

            If .ShowDialog() = DialogResult.OK Then
                filePath2 = .FileName

                Dim result As DialogResult = MessageBox.Show(
                            "Daten nach:" & Start.lf2 & filePath2 & Start.lf2 & "speichern?",
                            "Datenexport",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button1)
                ' No returns without writing anything and without resetting the grid.
                If result = DialogResult.No Then
                ' User will click the No button
                Else
                    ' Append is False, so an existing file is overwritten. Encoding.Default writes
                    ' in the system's default code page.
                    myWriter = My.Computer.FileSystem.OpenTextFileWriter(filePath2, False, System.Text.Encoding.Default)
                    strPLZ = ""
                    bydsa = 0
                    AbzBronze = ""
                    AbzBiColor = ""
                    strFamilienname = ""
                    ' The column order here must match the field order of the data line below. A
                    ' new column needs to be added in both places.
                    myWriter.WriteLine(
                        "DS;ID;Nachname;Vorname;Geburt;PLZ;Ort;Weg;Land;Telefon;Geschlecht;DSAs;Behindert;DisziplinNr1;Wert1;Stufe1;DisziplinNr2;Wert2;Stufe2;DisziplinNr3;Wert3;Stufe3;DisziplinNr4;Wert4;Stufe4;FamilienNr;Familienname;AbzJa;AbzBiColorJa;Schwimmnachweis;Titel;")

                    For Each I In listDS
                        With Start.Erwerber(I)

                            ' Both flags are cleared for each person so that an "X" from the
                            ' previous person does not carry over.
                            AbzBiColor = ""
                            AbzBronze = ""
                            ' Ages above 17 use the adult DSA count and order flags. Younger
                            ' persons take the youth count and always get AbzBronze "X", whatever
                            ' their orders are.
                            If Start.Erwerber(I).intAlter > 17 Then
                                bydsa = Start.Erwerber(I).byDSAsErw
                                ' Any one of the adult bronze, silver or gold badge orders marks
                                ' the badge column.
                                If Start.Bestellungen(I).AbzBronzeErw = True Or Start.Bestellungen(I).AbzSilberErw = True Or Start.Bestellungen(I).AbzGoldErw = True Then AbzBronze = "X"

                                ' Any one of the sixteen BiColor orders, in steps of 5 from 5 to
                                ' 80, marks the BiColor column.
                                If Start.Bestellungen(I).AbzBiColor5 = True Or
    Start.Bestellungen(I).AbzBiColor10 = True Or
    Start.Bestellungen(I).AbzBiColor15 = True Or
    Start.Bestellungen(I).AbzBiColor20 = True Or
    Start.Bestellungen(I).AbzBiColor25 = True Or
    Start.Bestellungen(I).AbzBiColor30 = True Or
    Start.Bestellungen(I).AbzBiColor35 = True Or
    Start.Bestellungen(I).AbzBiColor40 = True Or
    Start.Bestellungen(I).AbzBiColor45 = True Or
    Start.Bestellungen(I).AbzBiColor50 = True Or
    Start.Bestellungen(I).AbzBiColor55 = True Or
    Start.Bestellungen(I).AbzBiColor60 = True Or
    Start.Bestellungen(I).AbzBiColor65 = True Or
    Start.Bestellungen(I).AbzBiColor70 = True Or
    Start.Bestellungen(I).AbzBiColor75 = True Or
    Start.Bestellungen(I).AbzBiColor80 = True Then AbzBiColor = "X"
                            Else
                                bydsa = Start.Erwerber(I).byDSAsJug
                                AbzBronze = "X"
                            End If

                            ' PLZ und ORT
                            strPLZ = ""
                            strOrt = ""
                            strWeg = ""

                            ' Val reads the leading number of Ort. "12345 Berlin" gives 12345 > 0,
                            ' and the regex takes the first digit run "12345" as PLZ. If Ort does
                            ' not start with a number, PLZ, Ort and Weg all stay empty.
                            If CInt(Val(Start.Erwerber(I).Ort)) > 0 Then
                                strPLZ = System.Text.RegularExpressions.Regex.Match(Start.Erwerber(I).Ort, "\d+").Value

                                ' The town is the text after the PLZ plus one separator character.
                                ' "12345 Berlin" becomes Substring(6), which is "Berlin". A bare
                                ' "12345" is only five characters long, so the town stays empty.
                                If Len(Start.Erwerber(I).Ort) > 5 Then
                                    strOrt = Start.Erwerber(I).Ort.Substring(CByte(Len(strPLZ) + 1))
                                End If

                                ' Weg is exported only when Ort began with a postal code.
                                strWeg = Start.Erwerber(I).Weg
                            End If

                            ' GESCHLECHT
                            strGeschlecht = "W"

                            ' Only byGeschlecht 1 gives "M". Every other value, including 0, is
                            ' exported as "W".
                            If Start.Erwerber(I).byGeschlecht = 1 Then strGeschlecht = "M"

                            ' INKLUSION
                            strBehindert = ""
                            ' Any non-zero disability value marks the inclusion column.
                            If Start.Erwerber(I).byBehindert > 0 Then strBehindert = "X"

                            ' The family name is filled only for the family representative. Other
                            ' family members export an empty name.
                            If Start.Erwerber(I).flag_Familienvertreter = True Then
                                strFamilienname = .Nachname
                            Else
                                strFamilienname = ""
                            End If

                            ' Reset per person, so a disabled person's empty performance fields
                            ' never inherit the previous person's values.
                            DisziplinNr1 = "" : Wert1 = "" : Stufe1 = ""
                            DisziplinNr2 = "" : Wert2 = "" : Stufe2 = ""
                            DisziplinNr3 = "" : Wert3 = "" : Stufe3 = ""
                            DisziplinNr4 = "" : Wert4 = "" : Stufe4 = ""

                            ' Each stage byte indexes Start.strUrkunde. Stages are written for
                            ' every person, including those with disabilities.
                            Stufe1 = Start.strUrkunde(Start.Sportwerte(I).byStufe1)
                            Stufe2 = Start.strUrkunde(Start.Sportwerte(I).byStufe2)
                            Stufe3 = Start.strUrkunde(Start.Sportwerte(I).byStufe3)
                            Stufe4 = Start.strUrkunde(Start.Sportwerte(I).byStufe4)

                            ' Performance values and discipline numbers are exported only when
                            ' byBehindert is 0. Otherwise those eight fields stay empty.
                            If Start.Erwerber(I).byBehindert = 0 Then
                                Wert1 = Start.Sportwerte(I).Wert1
                                Wert2 = Start.Sportwerte(I).Wert2
                                Wert3 = Start.Sportwerte(I).Wert3
                                Wert4 = Start.Sportwerte(I).Wert4

                                DisziplinNr1 = Start.Sportwerte(I).Disziplin1
                                DisziplinNr2 = Start.Sportwerte(I).Disziplin2
                                DisziplinNr3 = Start.Sportwerte(I).Disziplin3
                                DisziplinNr4 = Start.Sportwerte(I).Disziplin4

                            End If

                            ' The ID field is followed by a space before its separator. Unlike the
                            ' header, data lines have no trailing semicolon.
                            myWriter.WriteLine(I & ";" & Start.Erwerber(I).intID_DOSB & " ;" & Start.Erwerber(I).Nachname & ";" & Start.Erwerber(I).Vorname & ";" &
  Start.Erwerber(I).dtGeburt & ";" & strPLZ & ";" & strOrt & ";" & strWeg & ";" & Start.Erwerber(I).Land & ";" & Start.Erwerber(I).Telefon & ";" &
  strGeschlecht & ";" & bydsa & ";" & strBehindert & ";" & DisziplinNr1 & ";" & Wert1 & ";" &
  Stufe1 & ";" & DisziplinNr2 & ";" & Wert2 & ";" & Stufe2 & ";" & DisziplinNr3 & ";" & Wert3 & ";" & Stufe3 & ";" & DisziplinNr4 & ";" & Wert4 & ";" & Stufe4 & ";" & Start.Erwerber(I).byFamilie &
  ";" & strFamilienname & ";" & AbzBronze & ";" & AbzBiColor & ";" & Start.Erwerber(I).intSchwimmnachweis_bis & ";" & Start.Erwerber(I).Titel)
                        End With

                    Next
                    ' The writer is closed before the file is offered for viewing, so its contents
                    ' are complete on disk when opened.
                    myWriter.Close()
                    Dim result2 As DialogResult = MessageBox.Show(
                        "Daten nach:" & Start.lf2 & filePath2 & vbLf & "gespeichert." & Start.lf2 &
                            "Diese Datei nicht versenden, sie dient nur zur Kontrolle," & vbLf &
                                "welche Daten gemeldet wurden." & Start.lf2 &
                                "Sofort anzeigen?",
                                Start.strPA,
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button1)
                    If result2 = DialogResult.No Then
                    ' User will click the No button
                    Else
                        ' The file is opened through Start.ClassProgs.OpenDocument, with the
                        ' Notepad path passed as the program to use.
                        Start.ClassProgs.OpenDocument(filePath2, "C:\Windows\Notepad.exe")
                    End If
                End If

            End If
        End With

    End Sub

End Class

''' <summary>
''' Compares two ListViewItems by the text of sub-item SortColumn. ArtSort 0 compares
''' case-insensitively as text, and ArtSort 1 converts both cells with CDate so that they sort
''' chronologically. Ascending keeps the result, Descending negates it, and None returns 0 for every
''' pair.
''' </summary>
Public Class ListViewColumnSorter
    Implements System.Collections.IComparer

    ' Specifies the column to be sorted
    Private ArtToSort As Byte
    Private ColumnToSort As Int32
    ' Specifies the order in which to sort (i.e. 'Ascending').
    Private OrderOfSort As SortOrder
    ' Case insensitive comparer object
    Private ObjectCompare As System.Collections.CaseInsensitiveComparer

    ' Class constructor. Initializes various elements
    Public Sub New()
        ' Initialize the column to '0'.
        ColumnToSort = 0
        ' Initialize the sort order to 'none'.
        ArtToSort = 0

        ' With the default order None, Compare treats all items as equal until Order is set.
        OrderOfSort = SortOrder.None
        ' Initialize the CaseInsensitiveComparer object
        ObjectCompare = New System.Collections.CaseInsensitiveComparer()
    End Sub

    ' This method is inherited from the IComparer interface.
    Public Function Compare(x As Object, y As Object) As Int32 _
    Implements System.Collections.IComparer.Compare
        ' Out object, either -1 (object 1 is smaller),
        '0 (objects are equal) or 1 (object 2 is bigger or non existent)
        Dim result As Int32

        ' Cast the objects to be compared to ListViewItem objects
        Dim listviewX As ListViewItem = CType(x, ListViewItem)
        Dim listviewY As ListViewItem = CType(y, ListViewItem)

        ' Compare text

        Select Case ArtToSort

            ' Any ArtToSort value other than 0 or 1 leaves result at 0, so all items compare
            ' equal.
            Case 0
            result = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)
            ' Both cells must hold text that CDate can convert, otherwise the conversion throws
            ' during sorting.
            Case 1
            ' Compare dates
            result = ObjectCompare.Compare(CDate(listviewX.SubItems(ColumnToSort).Text), CDate(listviewY.SubItems(ColumnToSort).Text))

        End Select

        ' Check sort direction and change if necessary

        If OrderOfSort = SortOrder.Ascending Then 'Ascending.

            Return result
        ElseIf OrderOfSort = SortOrder.Descending Then 'Descending.

            ' Negating reverses the order: a result of -1 (x before y) becomes 1 (y before x).
            Return -result

        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The sub-item index used by Compare. Every item must have a sub-item at this index, or
    ''' SubItems throws while sorting.
    ''' </summary>
    Public Property SortColumn() As Int32
        Set(ByVal Value As Int32)
            ColumnToSort = Value
        End Set

        Get
            Return ColumnToSort
        End Get
    End Property

    Public Property Order() As SortOrder
        Set(ByVal Value As SortOrder)
            OrderOfSort = Value
        End Set

        Get
            Return OrderOfSort
        End Get
    End Property

    ''' <summary>
    ''' Selects the comparison: 0 for text, 1 for dates.
    ''' </summary>
    Public Property ArtSort() As Byte
        Set(ByVal Value As Byte)
            ArtToSort = Value
        End Set

        Get
            Return ArtToSort
        End Get
    End Property


End Class
