' Stand-in for the Spire libraries, written from this program's calls only (not the real product).
' Shared helper (compiled into each stand-in assembly as Friend): reads an Office Open XML file
' (.docx, .xlsx, .pptx) into memory and refuses the older binary formats and RTF.

Imports System.IO

Namespace SpireStandIn

    Friend Module OfficePackage

        Friend Function ReadPackage(fileName As String, expected As String) As Byte()
            Dim bytes = File.ReadAllBytes(fileName)
            ' Office Open XML files are ZIP archives ("PK").
            If bytes.Length >= 4 AndAlso bytes(0) = &H50 AndAlso bytes(1) = &H4B Then Return bytes
            Throw New NotSupportedException("Das Dateiformat von """ & Path.GetFileName(fileName) &
                """ wird nicht unterstützt (lesbar ist nur " & expected & ").")
        End Function

    End Module

End Namespace
