' Shows the Amortissement Crystal report in the Etat viewer. Editions_Load builds the report,
' points every table's logon at the database named by db.Name, passes num_etat as the first report
' parameter, then displays the viewer. Cquitter_Click releases the report, the viewer and the
' form. Any error during Load shows frmErreur, restores the arrow cursor and skips the rest of the
' setup. DefInstance hands out one shared instance and rebuilds it once that instance is disposed.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Partial Friend Class Editions

    ''' <summary>
    ''' Creates the shared instance on first use, and replaces it when the previous one was disposed
    ''' (as Cquitter_Click does), so callers never get a disposed form.
    ''' </summary>
    Public Shared Property DefInstance() As Editions
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the shared instance is being constructed.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Editions
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Editions)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    Private Shared m_vb6FormDefInstance As Editions
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Personalise.PersonnaliseComponent(Me)
    End Sub

    Private Sub Editions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_imp

        ' The normal path jumps over the error handler; an error raised later lands at err_imp,
        ' which resumes at fin_imp and so abandons the report setup.
        GoTo sortie_imp
err_imp:
        Dim frm_err As New frmErreur
        frm_err.ShowDialog()
        frm_err.Dispose()
        frm_err.Close()
        Cursor = Cursors.Arrow
        Resume fin_imp
sortie_imp:
        Dim serverInfo As New ConnectionInfo
        Dim tous_les_para As New ParameterFields
        Dim un_para As New ParameterField
        Dim val_para As Object = New ParameterDiscreteValue
        Dim une_val_para As ParameterValue
        Dim les_val_para As New ParameterValues

        Cursor = Cursors.WaitCursor
        nom_report = New Amortissement
        Dim tabReportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim crTableLogonInfos As New TableLogOnInfos
        Dim crTableLogonInfo As New TableLogOnInfo
        Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim crTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim crtable As Table

        tabReportDocument.Dispose()
        ' From here on only the Amortissement report held in nom_report is configured and shown.
        tabReportDocument = nom_report
        With crConnectionInfo
            .ServerName = ""
            ' Only the database name is supplied; server, user and password stay blank for every
            ' table.
            .DatabaseName = db.Name
            .UserID = ""
            .Password = ""
        End With

        crTables = tabReportDocument.Database.Tables
        For Each crtable In crTables
            crTableLogonInfo = crtable.LogOnInfo
            crTableLogonInfo.ConnectionInfo = crConnectionInfo
            crtable.ApplyLogOnInfo(crTableLogonInfo)
        Next

        Etat.ReportSource = nom_report
        nom_report.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        tous_les_para = Etat.ParameterFieldInfo
        ' A report with no parameters is shown without one; otherwise only the first parameter is
        ' set, its old values cleared so it holds the single value num_etat.
        If tous_les_para.Count > 0 Then
            un_para = tous_les_para.Item(0)
            les_val_para = un_para.CurrentValues
            If les_val_para.Count <> 0 Then une_val_para = les_val_para.Item(0)
            val_para.value = num_etat
            un_para.CurrentValues.Clear()
            un_para.CurrentValues.Add(val_para)
            Etat.ParameterFieldInfo = tous_les_para
        End If

        ' Zoom level 2 fits the whole page in the viewer.
        Etat.Zoom(2)
        Cursor = Cursors.Arrow
        Etat.Refresh()
        Etat.Visible = True

fin_imp:

    End Sub

    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click
        nom_report.Dispose()
        nom_report.Close()
        Etat.Dispose()
        ' The dialog is closed before it is disposed: under Mono, disposing it first leaves the
        ' window below disabled.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Etat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Etat.Load

    End Sub
End Class
