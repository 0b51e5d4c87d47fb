Imports System.Text
Imports NUnit.Framework
Imports nsGrade

<TestFixture>
Public Class GraderTests
    ''' <summary>
    ''' Character code 4 marks the start and end of each device's configuration in the packed bytes.
    ''' </summary>
    Private Shared ReadOnly EOT As String = ChrW(4)

    Private Shared Function Pack(ByVal ParamArray files() As String) As Byte()
        ' Pack("a", "b") gives EOT a EOT b EOT, with one mark before, between and after the files.
        Return Encoding.ASCII.GetBytes(EOT & String.Join(EOT, files) & EOT)
    End Function

    <Test>
    Public Sub GradeLab_ListsTheLinesEachDeviceLacks()
        Dim correct As Byte() = Pack("hostname R1" & vbCrLf & "interface fa0/0" & vbCrLf & " ip address 10.0.0.1 255.0.0.0" & vbCrLf & " no shutdown",
                                     "hostname S1")
        ' HOSTNAME in capitals still matches hostname R1, and S1 matches fully. So only device 1's
        ' ip address line is reported, followed by CRLF and a closing EOT.
        Dim student As Byte() = Pack("HOSTNAME R1" & vbCrLf & "interface fa0/0" & vbCrLf & " no shutdown",
                                     "hostname S1")

        Dim report As String = Encoding.ASCII.GetString(New Grader().GradeLab(student, correct))

        Assert.AreEqual("Device 1" & vbCrLf & " ip address 10.0.0.1 255.0.0.0" & vbCrLf & EOT, report)

        ' All answer lines but one are missing: the report has no blank line after them.
        report = Encoding.ASCII.GetString(New Grader().GradeLab(Pack("hostname R1"), Pack("hostname R1" & vbCrLf & "interface fa0/0" & vbCrLf & " no shutdown")))
        Assert.AreEqual("Device 1" & vbCrLf & "interface fa0/0" & vbCrLf & " no shutdown" & vbCrLf & EOT, report)
    End Sub

    <Test>
    Public Sub GradeLab_RejectsADifferentNumberOfFiles()
        ' Two student files against one answer file is a count mismatch, and it must throw rather
        ' than grade.
        Assert.Throws(Of ArgumentException)(Sub() Call New Grader().GradeLab(Pack("a", "b"), Pack("a")))
    End Sub
End Class
