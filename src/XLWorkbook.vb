''' <summary>
''' Empty class that declares the name XLWorkbook within the assembly.
''' </summary>
Friend Class XLWorkbook
End Class
