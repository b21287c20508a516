' Declares the program-wide public state that the other modules read and write directly: DAO
' database and recordset handles, loop counters, document totals, a report handle, display colours
' and mail fields. Apart from array sizes, no value is set here. PersonnaliseComponent fills the
' colour fields, the scale factor and the decimal separator, and it opens db, so those fields keep
' their defaults until it has run once. Because the loop counters are shared, any routine that
' loops with them changes them for every other caller.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Module IMMO01
    Public vrequete As String
    Public Vselect As String
    Public vcompteur As Integer
    Public compteur As Short
    Public vlong As Short
    Public Gaction As String
    Public dba As DAO.Database
    Public Nomdot As String
    Public Tel As Double
    Public Rtypecourrier As String
    Public Tot_solde As Decimal
    Public DnRech As DAO.Recordset
    Public DnRech1 As DAO.Recordset
    Public DnRech2 As DAO.Recordset
    Public DnRech3 As DAO.Recordset
    Public DnRech4 As DAO.Recordset
    Public DnRech5 As DAO.Recordset
    Public DnRech6 As DAO.Recordset
    Public DnRech7 As DAO.Recordset
    Public DnRech8 As DAO.Recordset
    ''' <summary>
    ''' Scale factor for form and control sizes, set by PersonnaliseComponent from the primary
    ''' screen height: for example 1.28 for a 768-pixel-high screen, and 1 for any height it does
    ''' not list.
    ''' </summary>
    Public JCV As Double
    ''' <summary>
    ''' i, k and l are the For counters of PersonnaliseComponent's three nested loops, so calling it
    ''' from inside a loop that uses one of them resets that counter.
    ''' </summary>
    Public i As Integer
    Public J As Integer
    Public k As Integer
    Public JT As Integer
    Public kmax As Integer
    Public l As Integer
    ''' <summary>
    ''' Holds one colour read from color.ini; the four fields go to Color.FromArgb, which rejects
    ''' any component outside 0 to 255 with an ArgumentException.
    ''' </summary>
    Public Structure couleur
        Public A As Long
        Public R As Long
        Public G As Long
        Public B As Long
    End Structure
    ''' <summary>
    ''' VB array bounds are upper bounds, so tabcol holds 11 colours (0 to 10), Tnum_bas holds 2001
    ''' integers and cletype holds 101 strings.
    ''' </summary>
    Public tabcol(10) As System.Drawing.Color
    Public m As Integer
    Public Ibas As Integer
    Public vlonga As Short
    Public Tnum_bas(2000) As Integer
    Public cletype(100) As String
    Public zone_date As String
    Public zone_total As String
    Public zone_texte As String

    Public Rnum_bas As Integer 'numéro de prélèvement
    Public Rper_sel As Integer 'périodicité
    Public Rnum_his As Integer 'numéro d'historique
    Public Rpass As String ' Mot de passe fourni
    Public Rper_sup As Integer
    Public rtext1 As String
    Public Nomvar As String
    Public Valvar As String
    Public Valvar2 As String
    Public Haction As String
    Public Hcomment As String
    Public Href As String
    Public Hdateprev As String
    Public Htype As String
    Public Hmin As Integer
    Public Hmax As Integer
    Public Hper As Integer
    Public Haff As Integer
    Public Hneg As Integer
    Public Htyp_per As String
    Public JCV1 As Double
    '----- Déclaration des variables générales ------
    Public str_CLIENT As String
    Public taux As Double
    Public ajout As Double
    Public resul As Double
    ''' <summary>
    ''' The current culture's decimal separator, set by PersonnaliseComponent; Mnumdec maps both ','
    ''' and '.' to it, so it must be set before any key is filtered.
    ''' </summary>
    Public virgule As String
    Public colonne As Integer
    Public num_his As Long
    Public REF As String
    Public aaction As String
    Public TRAVFIC As String
    Public Rowcours As Integer '----- Ligne courante de saisie ------  
    Public doc_prec As String
    Public total_net As Decimal
    Public ht_net As Decimal
    Public tot_lic As Decimal
    Public tva_net As Decimal
    Public ttc_net As Decimal
    Public tva As Decimal
    Public acompte As Decimal
    Public nufac As Long
    Public nom_report As ReportDocument
    Public Rparaerr As Integer 'indicateur d'erreur
    Public Rparaap As Integer 'indicateur de saisie appartement
    Public Rnomdot As String 'nom du document de référence

    Public resnomfic As String
    Public code_sit As Integer
    Public HisAffaire As Integer
    Public num_for As Integer
    ''' <summary>
    ''' PersonnaliseComponent opens this on rembours.mdb the first time it runs; while db is Nothing
    ''' that call also loads the control colours, and later calls with db set reuse the colours
    ''' already loaded.
    ''' </summary>
    Public db As DAO.Database
    Public num_lig As Long
    Public nbimp As Short
    Public nbsit As Integer
    Public numlic As String
    Public preach As Boolean
    Public comach As Boolean
    Public pxhtr As Decimal
    Public pxhtm As Decimal
    Public txm As Decimal
    Public licplus As Decimal
    Public nbjours As Long
    Public Hjour As Date
    Public Hheure As Date
    Public date1 As Date 'Date d'émission du document
    Public date2 As Date 'Date facture
    Public version As String
    Public Efichier As String
    Public num_etat As Integer
    Public nom_etat As String
    Public trait As String
    Public Chemin As String
    Public numdoc As Integer
    Public num_ent As Integer
    Public Rdate As Date ' Date du jour saisie
    Public mot_de_passe As String
    Public Rescolor As Integer ' Couleur sélectionnée
    Public Resfond As Integer 'Effet 3D ou non
    Public align As Double 'Alignement des textes dans les etats
    Public str_Logiciel As String 'Définit si le logiciel qui envoi le courrier est  Gérim ou CCP

    Public str_Type_Envoi As String

    Public tot_emol As Decimal
    'variables pour la personnalisation
    Public c_Button As Color
    Public c_Group As Color
    Public c_Panel As Color
    Public c_Listview As Color
    Public c_Label As Color
    Public c_TextBox As Color
    Public c_Form As Color

    'variables pour l'envoi de mails
    Public Leta_bas As Integer
    Public Rnom_courrier As String
    Public Nomfic As String
    Public Rnom_rec As String
    Public Rmailing As Short
    Public Rsoc As String
    Public Rjournal As String
    Public Rcompte As String

End Module
