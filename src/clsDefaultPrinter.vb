' Reads and changes the Windows default printer through two winspool.drv functions exposed as one
' shared property. Reading fills a 256-character buffer and returns its text; setting reports a
' failure in a localized message box instead of throwing.
Imports System.Runtime.InteropServices
Imports System.Text
Public Class clsDefaultPrinter
    <DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GetDefaultPrinter(ByVal strBuffer As StringBuilder, ByRef BufferSize As Integer) As Boolean
    End Function

    <DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SetDefaultPrinter(ByVal PrinterName As [String]) As Boolean
    End Function

    Public Shared Property DefaultPrinterName() As String
        Get
            Const size As Integer = 256
            Dim lBufferSize As Integer
            Dim sb As New StringBuilder(size)
            ' BufferSize goes in ByRef as the buffer's capacity in characters, matching the
            ' StringBuilder size.
            lBufferSize = size
            If Not GetDefaultPrinter(sb, lBufferSize) Then
            End If
            Return sb.ToString()
        End Get
        Set(ByVal Value As String)
            If Not SetDefaultPrinter(Value) Then
                Windows.Forms.MessageBox.Show(ResrcF.GetString("msgFailToSetPrinter") & " " & Value, "PL-Soft", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            End If
        End Set
    End Property
End Class
