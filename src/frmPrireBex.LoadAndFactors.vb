' Sets up the calculator form on load, saves its settings on close, and holds the fixed Decimal
' factors that its conversions use for length, weight, pressure, temperature, yarn strength, yarn
' count, twist and the alpha pair. Load forces the invariant culture before reading the saved
' language, so numbers are shown with "." throughout. Closing writes the INI file and then empties
' the shared sAppLanguage. Both handlers catch any exception and pass its message to DisplayError.
' Most factors come in reciprocal pairs, so a value converted one way and back returns close to
' its start.
Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form


    Private Sub frmPrireBex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' The display starts at "0" before any input.
            lblDisplay.Text = "0"

            ' Numbers are typed with "." and read back with Val, which takes only ".", so they are
            ' also written with "." whatever the user's culture.
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

            ' READ THE SAVED LANGUAGE (ENGLISH WITHOUT A SETTINGS FILE)
            GetLanguageSettings()
        Catch ex As Exception
            ' Because the exception is caught here, the form still finishes loading after an
            ' error.
            DisplayError(ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' e.Cancel is never set, so the form closes even when saving fails.
    ''' </summary>
    Private Sub frmPrireBex_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' WRITE TO INI ON CLOSE
            WriteIniFile()

            ' CLEAR GLOBAL VARIABLE
            sAppLanguage = ""
        Catch ex As Exception

            ' If WriteIniFile throws, sAppLanguage keeps its value, because it is only cleared
            ' after the write succeeds.
            DisplayError(ex.Message.ToString())

        End Try
    End Sub


#Region "'VARIABLES : CONVERSION CONSTANTS "
    'VARIABLES : CONVERSION CONSTANTS 
    '##########################################################################################################
    '#################################################################################### INCH = n ...CM ? 
    Const Inch_To_cm As Decimal = 2.54, _
    Inch_To_m As Decimal = 0.0254, _
    Inch_To_yard As Decimal = 0.0277777777777778 '36 inches in a yard length

    ''' <summary>
    ''' Each factor here is the reciprocal of its inch or metre partner: 1 / 2.54 = 0.3937.
    ''' </summary>
    Const cm_To_Inch As Decimal = 0.393700787401575, _
    cm_To_m As Decimal = 0.01, _
    cm_To_yard As Decimal = 0.0109361329833771


    Const m_To_Inch As Decimal = 39.3700787401575, _
    m_To_cm As Decimal = 100, _
    m_To_yard As Decimal = 1.09361329833771

    ''' <summary>
    ''' yard_To_cm is 36 × 2.54 = 91.44, and m_To_yard is 1 / 0.9144.
    ''' </summary>
    Const yard_To_Inch As Decimal = 36, _
    yard_To_cm As Decimal = 91.44, _
    yard_To_m As Decimal = 0.9144


    '#################################################################################### WEIGHT (WT) !!
    'Conversion factor reference from Mett - Measures and Tables
    Const oz_To_lb As Decimal = 0.0625, _
    oz_To_gm As Decimal = 28.349523125, _
    oz_To_kg As Decimal = 0.028349523125


    ''' <summary>
    ''' oz_To_gm follows from these factors: 453.59237 / 16 = 28.349523125.
    ''' </summary>
    Const lb_To_oz As Decimal = 16, _
    lb_To_Kg As Decimal = 0.45359237, _
    lb_To_gm As Decimal = 453.59237


    ''' <summary>
    ''' gm_To_lb is 1 / 453.59237, and the Kg row is the gm row × 1000.
    ''' </summary>
    Const gm_To_oz As Decimal = 0.0352739619495804, _
    gm_To_lb As Decimal = 0.00220462262184878, _
    gm_To_kg As Decimal = 0.001

    Const Kg_To_oz As Decimal = 35.2739619495804, _
    Kg_To_gm As Decimal = 1000, _
    Kg_To_lb As Decimal = 2.20462262184878



    '#################################################################################### PRESSURE : 
    Const Pa_To_bar As Decimal = 0.00001, _
    bar_To_Pa As Decimal = 100000

    '#################################################################################### TEMPERATURE : 
    Const Degc_To_DegF As Decimal = 1.8

    ''' <summary>
    ''' Both temperature factors hold only the 1.8 scale and its reciprocal, 5 / 9; the 32-degree
    ''' offset is not part of either constant.
    ''' </summary>
    Const DegF_To_DegC As Decimal = 0.555555555555556


    '################################################################################### MECHANICAL PROPERTY 
    'GF , GF/Tex , gf/den , cN/tex  , Rkm , 

    Const gftex_To_gfden As Decimal = 0.110964019007598
    ''' <summary>
    ''' This factor is close to 0.980665 cN per gram-force.
    ''' </summary>
    Const gftex_To_cntex As Decimal = 0.980699999554076
    Const gftex_To_RKM As Decimal = 1.0

    ''' <summary>
    ''' This factor is the reciprocal of gftex_To_gfden: 0.110964019 × 9.01193 ≈ 1.
    ''' </summary>
    Const gfden_To_gftex As Decimal = 9.011930254
    Const gfden_To_cntex As Decimal = 8.8379999999
    Const gfden_To_RKM As Decimal = 9.011930254


    ''' <summary>
    ''' 1 / 0.9807 ≈ 1.01968.
    ''' </summary>
    Const cntex_To_gftex As Decimal = 1.019679821
    Const cntex_To_gfden As Decimal = 0.113147770990192


    ''' <summary>
    ''' The same value as cntex_To_gftex, since gf/tex and RKM are taken as 1 : 1.
    ''' </summary>
    Const cntex_To_RKM As Decimal = 1.019679821


    ''' <summary>
    ''' The RKM row copies the gf/tex row because of that 1 : 1 factor.
    ''' </summary>
    Const RKM_To_gftex As Decimal = 1
    Const RKM_To_gfden As Decimal = 0.110964019007598
    Const RKM_To_cntex As Decimal = 0.980699999554076


    '################################################################################### COUNTS 
    'NM | NeC | NeL | Nek | NeW | den | tex | dtex
    Const Nm_to_Nec As Decimal = 0.590541
    ''' <summary>
    ''' The Ne rows are reciprocal in pairs; for example, Nec_to_Nel = 2.8 and Nel_to_Nec = 1 / 2.8
    ''' = 0.357143.
    ''' </summary>
    Const Nm_to_Nel As Decimal = 1.65352
    Const Nm_to_NeK As Decimal = 0.885812
    Const Nm_to_NeW As Decimal = 1.93771
    ''' <summary>
    ''' Nm and den share the same 9000 in both directions because the two counts are inversely
    ''' related: 9000 / 30 Nm = 300 den, and 9000 / 300 den = 30 Nm.
    ''' </summary>
    Const Nm_to_den As Decimal = 9000
    Const Nm_to_tex As Decimal = 1000
    Const Nm_to_dtex As Decimal = 10000


    Const Nec_to_Nm As Decimal = 1.6933625269033
    Const Nec_to_Nel As Decimal = 2.8
    Const Nec_to_NeK As Decimal = 1.5
    Const Nec_to_NeW As Decimal = 3.28125
    ''' <summary>
    ''' Nec_to_den is 9 × Nec_to_tex (9 × 590.541 ≈ 5314.87), and Nec_to_dtex is 10 × Nec_to_tex.
    ''' </summary>
    Const Nec_to_den As Decimal = 5314.87
    Const Nec_to_tex As Decimal = 590.541
    Const Nec_to_dtex As Decimal = 5905.41

    Const Nel_to_Nm As Decimal = 0.604770429145096
    Const Nel_to_Nec As Decimal = 0.357142857142857
    Const Nel_to_NeK As Decimal = 0.535714
    Const Nel_to_NeW As Decimal = 1.17188
    Const Nel_to_den As Decimal = 14881.6
    Const Nel_to_tex As Decimal = 1653.52
    Const Nel_to_dtex As Decimal = 16535.2


    Const Nek_to_Nm As Decimal = 1.12890771405219
    Const Nek_to_Nec As Decimal = 0.666666666666667
    Const Nek_to_Nel As Decimal = 1.86666766222275
    Const Nek_to_NeW As Decimal = 2.1875
    Const Nek_to_den As Decimal = 7972.31
    Const Nek_to_tex As Decimal = 885.812
    Const Nek_to_dtex As Decimal = 8858.12


    Const NeW_to_Nm As Decimal = 0.516073096593402
    Const NeW_to_Nec As Decimal = 0.304761904761905
    Const NeW_to_Nel As Decimal = 0.853329692459979
    Const NeW_to_Nek As Decimal = 0.457142857142857
    Const NeW_to_den As Decimal = 17439.4
    Const NeW_to_tex As Decimal = 1937.71
    Const NeW_to_dtex As Decimal = 19377.1


    Const Den_to_Nm As Decimal = 9000
    Const Den_to_Nec As Decimal = 5314.87
    Const Den_to_Nel As Decimal = 14881.6
    Const Den_to_Nek As Decimal = 7972.31
    Const Den_to_NeW As Decimal = 17439.4
    ''' <summary>
    ''' Den_to_tex and Den_to_dtex are the factors 1/9 and 10/9, matching tex = den / 9.
    ''' </summary>
    Const Den_to_tex As Decimal = 0.111111111111111
    Const Den_to_dtex As Decimal = 1.11111111111111


    Const tex_to_Nm As Decimal = 1000
    Const tex_to_Nec As Decimal = 590.541
    Const tex_to_Nel As Decimal = 1653.52
    Const tex_to_Nek As Decimal = 885.812
    Const tex_to_NeW As Decimal = 1937.71
    ''' <summary>
    ''' tex_to_den and tex_to_dtex are the reciprocals of the den and dtex factors to tex.
    ''' </summary>
    Const tex_to_den As Decimal = 9
    Const tex_to_dtex As Decimal = 10


    Const dtex_to_Nm As Decimal = 10000
    Const dtex_to_Nec As Decimal = 5905.41
    Const dtex_to_Nel As Decimal = 16535.2
    Const dtex_to_Nek As Decimal = 8858.12
    Const dtex_to_NeW As Decimal = 19377.1
    Const dtex_to_den As Decimal = 0.9
    Const dtex_to_tex As Decimal = 0.1


    '################################################################################### TWIST PER INCH
    Const tpi_To_tpm As Decimal = 39.3700787401575
    Const tpm_To_tpi As Decimal = 0.0254


    '################################################################################### ELONGATION
    Const alphae_To_alpham As Decimal = 30.25
    ''' <summary>
    ''' 1 / 30.25 = 0.0330578512, the reciprocal of alphae_To_alpham.
    ''' </summary>
    Const alpham_To_alphae As Decimal = 0.0330578512396694


#End Region


End Class
