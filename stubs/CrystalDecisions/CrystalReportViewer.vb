' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (the Crystal Reports viewer
' control, which cannot run here): shows the report's text lines in a read-only text box.

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly mText As New TextBox
        Private mReportSource As Object

        Public Sub New()
            mText.Multiline = True
            mText.ReadOnly = True
            mText.WordWrap = False
            mText.ScrollBars = ScrollBars.Both
            mText.Font = New Font(FontFamily.GenericMonospace, 9.0F)
            mText.Dock = DockStyle.Fill
            Controls.Add(mText)
        End Sub

        ' Designer-set properties kept only as values.
        Public Property ActiveViewIndex() As Integer
        Public Property DisplayGroupTree() As Boolean = True

        <System.ComponentModel.Browsable(False),
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property ReportSource() As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                RefreshReport()
            End Set
        End Property

        ' The text now shown, for callers and tests.
        Public ReadOnly Property DisplayedText() As String
            Get
                Return mText.Text
            End Get
        End Property

        Public Sub RefreshReport()
            If mReportSource Is Nothing Then
                mText.Text = ""
            ElseIf TypeOf mReportSource Is ReportDocument Then
                mText.Text = String.Join(Environment.NewLine, DirectCast(mReportSource, ReportDocument).ReportLines().ToArray())
            Else
                ' A string source is shown here as plain text, whereas the real viewer takes a
                ' string as the path of a report file to load.
                mText.Text = Convert.ToString(mReportSource)
            End If
        End Sub

    End Class

End Namespace
