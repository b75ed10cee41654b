Imports System.Management

Module GarroNiaRoad3dRequestLicense
    Public RequestCode_GarroNiaRoad3D As String
    Public LicenseCode_GarroNiaRoad3D As String


    'Get Code Request
    Public Sub GetRequestCode_GarroNiaRoad3D()
        Dim SomeId As String 'In fact we get after combining cpu and baseboard serial number

        Dim cpuId As String
        Dim baseBoardSerial As String
        Dim searcher As New ManagementObjectSearcher("select * from Win32_processor")
        Dim i As Integer = 0
        ' Each returned object overwrites cpuId, so with several processors the last one's value
        ' is kept. The baseboard loop does the same.
        For Each oReturn As ManagementObject In searcher.Get
            cpuId = oReturn("processorId")
            i = i + 1
        Next

        Dim searcher1 As New ManagementObjectSearcher("select * from Win32_BaseBoard")
        Dim j As Integer = 0
        For Each oReturn As ManagementObject In searcher1.Get
            baseBoardSerial = oReturn("SerialNumber")
            j = j + 1
        Next

        ' The request code is a fixed prefix followed by the trimmed processor id and baseboard
        ' serial.
        SomeId = Trim(cpuId.ToString) + Trim(baseBoardSerial.ToString) 'Combine cpu and baseboard serial and remove space 

        RequestCode_GarroNiaRoad3D = "HS0001Road3D" + SomeId

    End Sub

    Public Sub Produce_License_Code_for_GarroNiaRoad3D()
        Dim CherkeSneKeDarKarBias As String = RequestCode_GarroNiaRoad3D

        ' DBit1 is the ASCII byte count. The arrays declared with upper bound DBit1 have one more
        ' element than the loops fill.
        Dim DBit1 As Integer = System.Text.Encoding.ASCII.GetByteCount(CherkeSneKeDarKarBias)
        Dim CherkeBin(DBit1) As Decimal
        For HoshiYar As Integer = 0 To DBit1 - 1
            CherkeBin(HoshiYar) = System.Text.Encoding.ASCII.GetBytes(CherkeSneKeDarKarBias)(HoshiYar)
        Next

        Dim CherkeChar() As Char = CherkeSneKeDarKarBias.ToCharArray
        Dim SneVsal As Integer, KeyCode As String

        Try
            ' Characters 2 to 5 must parse as an integer, otherwise a message is shown and no
            ' license is produced. For the prefix built by GetRequestCode_GarroNiaRoad3D they are
            ' "0001", so SneVsal is 1.
            KeyCode = CherkeChar(2) & CherkeChar(3) & CherkeChar(4) & CherkeChar(5)
            SneVsal = Convert.ToInt32(KeyCode)
        Catch
            MsgBox("Please Check Request Code", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Dim KeyCodoom(DBit1) As Integer
        Dim strHexa As String()
        ReDim strHexa(DBit1)

        For KeepHoshiBall As Integer = 0 To DBit1 - 1
            ' Combines byte k, the mirrored byte from the end, k and DBit1. Values above 4095 drop
            ' by 4000 until at most 4095. Example: 5000 becomes 1000, written as hex "3e8".
            KeyCodoom(KeepHoshiBall) = SneVsal * Convert.ToInt32(CherkeBin(KeepHoshiBall)) + (KeepHoshiBall + DBit1) + KeepHoshiBall * SneVsal + Convert.ToInt32(CherkeBin(DBit1 - 1 - KeepHoshiBall))

            If KeyCodoom(KeepHoshiBall) > 4095 Then
                While KeyCodoom(KeepHoshiBall) > 4095
                    KeyCodoom(KeepHoshiBall) = KeyCodoom(KeepHoshiBall) - 4000
                End While
            End If
            strHexa(KeepHoshiBall) = Convert.ToString(Convert.ToInt32(KeyCodoom(KeepHoshiBall)), 16)
        Next

        ' Result is "HS", KeyCode and all hex pieces joined, then cut to 60 characters and
        ' upper-cased.
        Dim KeyFactory As String = "HS" & KeyCode

        For PutKey As Integer = 0 To DBit1 - 1
            KeyFactory = KeyFactory & strHexa(PutKey)
        Next

        Dim DarzankeKarNe = Trim(KeyFactory)
        If DarzankeKarNe.Length > 60 Then
            DarzankeKarNe = Mid(DarzankeKarNe, 1, 60)
        End If
        DarzankeKarNe = UCase(DarzankeKarNe)

        LicenseCode_GarroNiaRoad3D = DarzankeKarNe

    End Sub

End Module
