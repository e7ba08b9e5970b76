Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Module deviceRead

#Region "Read Device Types from files"


    ''' <summary>
    ''' Loads device type records of ten lines each from every .txt file in the devices folder,
    ''' filling deviceArray from index 1. GetFiles throws if the folder does not exist.
    ''' </summary>
    Public Sub readDeviceTypes()

        'dim variables
        Dim CurrentRow As String()
        Dim readerCounter As Integer

        'set counters
        readerCounter = 1 'row 1
        deviceTypeCount = 0
        Dim files() As String = System.IO.Directory.GetFiles(Application.StartupPath + "\devices")
        For Each deviceFile In files 'files in \devices\
            ' The match is case-sensitive, so a file ending .TXT is skipped.
            If (Right(deviceFile, 4) = ".txt") Then 'only if .txt

                ' deviceTypeCount goes up once per file, while readerCounter goes up once per
                ' record read. The two agree only when each file holds exactly one complete
                ' record.
                deviceTypeCount = deviceTypeCount + 1
                'file read routine from devices\ folder
                '***************************************************************

                Dim MyDeviceReader As New FileIO.TextFieldParser(deviceFile)
                MyDeviceReader.TextFieldType = FileIO.FieldType.Delimited
                MyDeviceReader.SetDelimiters(",")

                'read file contents try
                Do While Not MyDeviceReader.EndOfData

                    ' The first line of each record is read and not used.
                    CurrentRow = MyDeviceReader.ReadFields()


                    ' A file that ends mid-record makes ReadFields return Nothing, and the next
                    ' index raises; that record is skipped like a malformed line.
                    Try
                        'catergory
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).treeViewCatagory = CurrentRow(0)
                        'description
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).description = CurrentRow(0)
                        'icon
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).treeViewImage = CurrentRow(0)
                        'tooltip
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).tooltip = CurrentRow(0)
                        'constraint
                        CurrentRow = MyDeviceReader.ReadFields()
                        ' Val gives 0 for text that is not numeric, and the Integer fields round it.
                        deviceArray(readerCounter).constraint = Val(CurrentRow(0))
                        'channel count
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).channelCount = Val(CurrentRow(0))
                        'max in fire
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).maxInFire = Val(CurrentRow(0))

                        'currents
                        'quiescent current
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).quiescentCurrent = Val(CurrentRow(0))
                        'alarm current
                        CurrentRow = MyDeviceReader.ReadFields()
                        deviceArray(readerCounter).alarmCurrent = Val(CurrentRow(0))
                        'quiescent and Alarm Current Load Units ****** 400mA = 1 Unit ******
                        deviceArray(readerCounter).alarmUnits = 1 / (loadUnit / deviceArray(readerCounter).alarmCurrent)
                        deviceArray(readerCounter).quiescentUnits = 1 / (loadUnit / deviceArray(readerCounter).quiescentCurrent)

                        'set inuse flag
                        deviceArray(readerCounter).inuse = True

                        'set counters
                        readerCounter = readerCounter + 1

                    Catch ex As FileIO.MalformedLineException
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    Catch ex As NullReferenceException
                        MsgBox(deviceFile & " ends before its record is complete. The record will be skipped.")
                    End Try

                Loop
                MyDeviceReader.Close()
            End If
        Next
    End Sub
#End Region
End Module
