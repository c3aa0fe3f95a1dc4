''' <summary>
''' Empty class, visible within its assembly, that declares no members.
''' </summary>
Friend Class UserControl1

End Class
