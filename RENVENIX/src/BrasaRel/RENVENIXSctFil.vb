' A user control that shows one file's properties and packs them into, or unpacks them from, one
' string of ten asterisk-separated fields. Reading ProprietàFile rebuilds that string from the
' controls, so it reflects any edits made in them. PathFile only stores a path, which the string
' logic never uses.
Option Compare Text
Option Strict Off
Option Explicit On 

Namespace BrasaRel
Public Class RENVENIXSctFil
    Inherits RENVENIXUserControl
#Region " Variabili Private "
    Dim pthFilSlv As String
    Dim ProFilSlv As String
#End Region

#Region "-------------------- PROPRIETA' --------------------"
    Public Property ProprietàFile() As String
        Get
            ProFilSlv = ComponiStrutturaFile()
            Return ProFilSlv
        End Get
        Set(ByVal Value As String)
            ' An empty value leaves the controls alone. A non-empty one must split into at least
            ' ten fields, or reading index 9 fails.
            If Value <> "" Then
                ProFilSlv = Value
                labNomFil.Text = Split(ProFilSlv, "*")(0)
                tbPthAtt.Text = Split(ProFilSlv, "*")(1)
                ' An empty date field keeps the picker's current value. A non-empty one is parsed
                ' with the current culture, so it must be in a format that culture reads.
                If Split(ProFilSlv, "*")(2) <> "" Then
                    dtpCre.Value = CType(Split(ProFilSlv, "*")(2), Date)
                End If
                tbOraCre.Text = Split(ProFilSlv, "*")(3)
                If Split(ProFilSlv, "*")(4) <> "" Then
                    dtpUltMod.Value = CType(Split(ProFilSlv, "*")(4), Date)
                End If
                tbOraUltMod.Text = Split(ProFilSlv, "*")(5)
                If Split(ProFilSlv, "*")(6) <> "" Then
                    dtpUltAcc.Value = CType(Split(ProFilSlv, "*")(6), Date)
                End If
                tbOraUltAcc.Text = Split(ProFilSlv, "*")(7)
                tbDim.Text = Split(ProFilSlv, "*")(8)
                tbPer.Text = Split(ProFilSlv, "*")(9)
            End If
        End Set
    End Property

    Public Property PathFile() As String
        Get
            Return pthFilSlv
        End Get
        Set(ByVal Value As String)
            ' An empty value is ignored, so the previous path stays.
            If Value <> "" Then
                pthFilSlv = Value
            End If
        End Set
    End Property
#End Region

#Region "-------------------- FUNZIONI PRIVATE --------------------"
#Region "Funzione Assembla Struttura"
    Private Function ComponiStrutturaFile() As String
        ' The field order here must match the indexes read by the ProprietàFile setter. Dates
        ' carry no time, which is kept in the separate time text boxes.
        ComponiStrutturaFile = labNomFil.Text & "*" & _
                               tbPthAtt.Text & "*" & _
                               dtpCre.Value.ToLongDateString & "*" & _
                               tbOraCre.Text & "*" & _
                               dtpUltMod.Value.ToLongDateString & "*" & _
                               tbOraUltMod.Text & "*" & _
                               dtpUltAcc.Value.ToLongDateString & "*" & _
                               tbOraUltAcc.Text & "*" & _
                               tbDim.Text & "*" & _
                               tbPer.Text
    End Function
#End Region
#End Region

End Class
End Namespace
