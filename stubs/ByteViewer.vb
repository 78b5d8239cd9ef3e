' Stand-in for System.ComponentModel.Design.ByteViewer, compiled into the program in place of a
' System.Design reference: Mono's System.Design has ByteViewer only as a stub that throws
' NotImplementedException from OnLayout, so the main window could not be created. It is the
' TableLayoutPanel that the designer code sets up, and SetBytes shows the bytes as hex and text,
' sixteen to a line.
Namespace Global.System.ComponentModel.Design

    Public Class ByteViewer
        Inherits System.Windows.Forms.TableLayoutPanel

        Private ReadOnly mDump As New System.Windows.Forms.TextBox

        Public Sub New()
            mDump.Multiline = True
            mDump.ReadOnly = True
            mDump.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            mDump.Dock = System.Windows.Forms.DockStyle.Fill
            mDump.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9.0!)
            Controls.Add(mDump, 0, 0)
        End Sub

        Public Sub SetBytes(ByVal bytes() As Byte)
            Dim dump As New System.Text.StringBuilder
            For offset As Integer = 0 To bytes.Length - 1 Step 16
                Dim count As Integer = Math.Min(16, bytes.Length - offset)
                dump.Append(offset.ToString("X8")).Append("  ")
                For i As Integer = offset To offset + 15
                    dump.Append(If(i < offset + count, bytes(i).ToString("X2") & " ", "   "))
                Next
                For i As Integer = offset To offset + count - 1
                    dump.Append(If(bytes(i) >= 32 AndAlso bytes(i) < 127, ChrW(bytes(i)), "."c))
                Next
                dump.AppendLine()
            Next
            mDump.Text = dump.ToString()
        End Sub

    End Class

End Namespace
