' Stand-in for Office's Excel interop (Microsoft.Office.Interop.Excel), which needs Excel
' through COM and can't be had here. It holds only the members FrmMain.XLS_Save calls, so that
' FrmMain compiles; no menu item reaches XLS_Save. It writes no workbook.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlExcel9795 = 43
    End Enum

    Public Class ApplicationClass
        Public Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks
        Public ReadOnly Property Application As ApplicationClass
            Get
                Return Me
            End Get
        End Property
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As WorkbookClass
            Return New WorkbookClass
        End Function
    End Class

    Public Class WorkbookClass
        Public Function Worksheets(ByVal index As Integer) As Worksheet
            Return New Worksheet
        End Function
        Public Sub SaveAs(ByVal fileName As String, ByVal format As XlFileFormat)
        End Sub
        Public Sub Close(ByVal saveChanges As Boolean)
        End Sub
    End Class

    Public Class Worksheet
        Public Function Range(ByVal address As String) As Range
            Return New Range
        End Function
        Public Function Pictures() As Pictures
            Return New Pictures
        End Function
    End Class

    Public Class Range
        Public MergeCells As Boolean
        Public Sub [Select]()
        End Sub
    End Class

    Public Class Pictures
        Public Function Insert(ByVal fileName As String) As Range
            Return New Range
        End Function
    End Class
End Namespace
