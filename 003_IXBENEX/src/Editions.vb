' Shows the Remboursement report in the Etat viewer when the form loads. The report object is kept
' in the shared nom_report. Every table in the report gets a connection naming db's database. If
' the report has a parameter field, the first one is set to num_etat, and then the viewer is
' zoomed and refreshed. DefInstance hands out one shared instance and builds a new one once the
' old one is disposed. Cquitter disposes the report and the viewer before closing the form.
Option Compare Text
Option Strict Off
Option Explicit On 
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Friend Class Editions
    Inherits System.Windows.Forms.Form

    Private Shared m_vb6FormDefInstance As Editions
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As Editions
        Get
            ' The instance is built on first access and rebuilt after disposal, for instance once
            ' Cquitter has run.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Editions()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Editions)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Personalise.PersonnaliseComponent(Me)
    End Sub

    Private Sub Editions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim crReportDocument As ReportDocument
        Dim crDatabase As Database
        Dim crTable As Table
        Dim crTableLogonInfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim crTableLogonInfos As CrystalDecisions.Shared.TableLogOnInfos
        Dim crTables As CrystalDecisions.CrystalReports.Engine.Tables

        Dim parametre As ParameterField
        Dim crParameterFieldDefinitions As ParameterFields
        Dim crParameterValues As ParameterValues
        Dim crParameterValue As ParameterValue
        Dim crParameterDiscreteValue As Object

        Dim oRpt As Remboursement

        ' On any failure, control jumps to erreur, which shows frmErreur modally, restores the
        ' arrow cursor and exits through sortie.
        On Error GoTo erreur
        Dim oConInfo As New ConnectionInfo
        crParameterFieldDefinitions = New ParameterFields
        parametre = New CrystalDecisions.Shared.ParameterField
        crParameterDiscreteValue = New ParameterDiscreteValue
        crParameterValues = New ParameterValues
        Me.Cursor = Cursors.WaitCursor
        oRpt = New Remboursement
        nom_report = oRpt
        crReportDocument = New ReportDocument

        crTableLogonInfos = New TableLogOnInfos
        crTableLogonInfo = New CrystalDecisions.Shared.TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo

        ' The new ReportDocument is thrown away. crReportDocument now points at the same
        ' Remboursement object as nom_report, so logon settings applied through it reach the
        ' displayed report.
        crReportDocument.Dispose()
        crReportDocument = nom_report

        With crConnectionInfo
            .ServerName = ""
            .DatabaseName = db.Name
            .UserID = ""
            .Password = ""
        End With

        crTables = crReportDocument.Database.Tables

        'Ajout pour l'état
        For Each crTable In crTables
            crTableLogonInfo = crTable.LogOnInfo
            ' All tables share the single crConnectionInfo object, while each table keeps the rest
            ' of its own LogOnInfo.
            crTableLogonInfo.ConnectionInfo = crConnectionInfo
            crTable.ApplyLogOnInfo(crTableLogonInfo)
        Next

        'Affiche le contrôle Crystal
        Etat.ReportSource = nom_report
        nom_report.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        ' Parameters are edited through the viewer's ParameterFieldInfo, not on the report itself.
        ' Only the field at index 0 is set, and a report with no parameter fields is shown as it
        ' is.
        crParameterFieldDefinitions = Etat.ParameterFieldInfo
        'Identification de la requete Champ numéro 0

        If crParameterFieldDefinitions.Count > 0 Then
            parametre = crParameterFieldDefinitions.Item(0)
            crParameterValues = parametre.CurrentValues
            If crParameterValues.Count <> 0 Then
                crParameterValue = crParameterValues.Item(0)
            End If
            crParameterDiscreteValue.value = num_etat
            ' Clearing first makes num_etat the only current value. Writing ParameterFieldInfo
            ' back then applies the edited collection to the viewer.
            parametre.CurrentValues.Clear()
            parametre.CurrentValues.Add(crParameterDiscreteValue)
            Etat.ParameterFieldInfo = crParameterFieldDefinitions
        End If

        'Recharge le contrôle
        Etat.Zoom(2)
        Me.Cursor = Cursors.Arrow
        Etat.Refresh()
        Etat.Visible = True
        GoTo sortie
erreur:
        If Err.Number <> 0 Then
            Dim fr As New frmErreur
            fr.ShowDialog()
            fr.Dispose()
            fr.Close()
        End If
        Me.Cursor = Cursors.Arrow
        Resume sortie
sortie:
    End Sub


    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click
        ' The shared report is disposed here, so nom_report is only usable again after a later
        ' Load stores a new one.
        nom_report.Dispose()
        nom_report.Close()
        Etat.Dispose()
        ' The dialog is closed before it is disposed: under Mono, disposing it first leaves the
        ' window below disabled.
        Close()
        Dispose()
    End Sub


    Private Sub Etat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Etat.Load

    End Sub
End Class
