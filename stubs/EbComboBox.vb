' Stand-in for the multi-column combo box (EbComboBox.EbComboBox): a ComboBox that draws the DisplayMembers columns of each row side by side and gives the selected row's values by column name.
Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Windows.Forms

Namespace EbComboBox

    Public Class EbComboBox
        Inherits ComboBox

        Private displayMembersSlv As String() = New String() {}
        Private columnsWidthSlv As Integer() = New Integer() {}

        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        ''' <summary>Names of the columns shown, in order; Nothing is held as no columns.</summary>
        Public Property DisplayMembers As String()
            Get
                Return displayMembersSlv
            End Get
            Set(ByVal value As String())
                displayMembersSlv = If(value, New String() {})
                impostaDisplayMember()
                Invalidate()
            End Set
        End Property

        ''' <summary>Width of each column in pixels; a missing or zero width shares out the free space.</summary>
        Public Property ColumnsWidth As Integer()
            Get
                Return columnsWidthSlv
            End Get
            Set(ByVal value As Integer())
                columnsWidthSlv = If(value, New Integer() {})
                Invalidate()
            End Set
        End Property

        Public Property ImageList As ImageList

        Public Property SelectedBackColor As Color = SystemColors.Highlight

        Public Property SelectedForeColor As Color = SystemColors.HighlightText

        Public Property SelectedFont As Font

        ''' <summary>The selected row's values (as text) by column name; empty when nothing is selected.</summary>
        Public ReadOnly Property SelectedItemCollection As NameValueCollection
            Get
                Dim nvc As New NameValueCollection()
                Dim riga As DataRow = rigaDi(SelectedItem)
                If riga IsNot Nothing Then
                    For Each col As DataColumn In riga.Table.Columns
                        nvc.Add(col.ColumnName, testo(riga(col)))
                    Next
                End If
                Return nvc
            End Get
        End Property

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            impostaDisplayMember()
        End Sub

        ' The text part of the box shows the first display column.
        Private Sub impostaDisplayMember()
            Dim nomi As List(Of String) = colonne()
            Dim tab As DataTable = TryCast(DataSource, DataTable)
            If tab Is Nothing AndAlso TypeOf DataSource Is DataView Then tab = CType(DataSource, DataView).Table
            If nomi.Count > 0 AndAlso tab IsNot Nothing AndAlso tab.Columns.Contains(nomi(0)) Then
                DisplayMember = nomi(0)
            End If
        End Sub

        Private Function colonne() As List(Of String)
            Dim nomi As New List(Of String)
            For Each nome As String In displayMembersSlv
                If nome IsNot Nothing AndAlso nome.Trim() <> "" Then nomi.Add(nome.Trim())
            Next
            Return nomi
        End Function

        Private Shared Function rigaDi(ByVal item As Object) As DataRow
            If TypeOf item Is DataRowView Then Return CType(item, DataRowView).Row
            Return TryCast(item, DataRow)
        End Function

        Private Shared Function testo(ByVal valore As Object) As String
            If valore Is Nothing OrElse IsDBNull(valore) Then Return ""
            Return valore.ToString()
        End Function

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            Dim selezionato As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim sfondo As Color = If(selezionato, SelectedBackColor, BackColor)
            Dim colore As Color = If(selezionato, SelectedForeColor, ForeColor)
            Dim carattere As Font = If(selezionato AndAlso SelectedFont IsNot Nothing, SelectedFont, Font)
            Using b As New SolidBrush(sfondo)
                e.Graphics.FillRectangle(b, e.Bounds)
            End Using
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim item As Object = Items(e.Index)
                Dim riga As DataRow = rigaDi(item)
                Dim nomi As List(Of String) = colonne()
                If riga IsNot Nothing AndAlso nomi.Count > 0 Then
                    Dim liberi As Integer = 0
                    Dim occupato As Integer = 0
                    For i As Integer = 0 To nomi.Count - 1
                        If larghezza(i) > 0 Then occupato += larghezza(i) Else liberi += 1
                    Next
                    Dim quota As Integer = If(liberi > 0, Math.Max(0, (e.Bounds.Width - occupato) \ liberi), 0)
                    Dim x As Integer = e.Bounds.Left
                    For i As Integer = 0 To nomi.Count - 1
                        Dim w As Integer = If(larghezza(i) > 0, larghezza(i), quota)
                        Dim valore As String = If(riga.Table.Columns.Contains(nomi(i)), testo(riga(nomi(i))), "")
                        Dim r As New Rectangle(x, e.Bounds.Top, w, e.Bounds.Height)
                        TextRenderer.DrawText(e.Graphics, valore, carattere, r, colore, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                        x += w
                        If i < nomi.Count - 1 Then
                            Using p As New Pen(SystemColors.ControlDark)
                                e.Graphics.DrawLine(p, x - 1, e.Bounds.Top, x - 1, e.Bounds.Bottom - 1)
                            End Using
                        End If
                    Next
                Else
                    TextRenderer.DrawText(e.Graphics, GetItemText(item), carattere, e.Bounds, colore, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
                End If
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

        Private Function larghezza(ByVal i As Integer) As Integer
            If i < columnsWidthSlv.Length Then Return columnsWidthSlv(i)
            Return 0
        End Function
    End Class

End Namespace
