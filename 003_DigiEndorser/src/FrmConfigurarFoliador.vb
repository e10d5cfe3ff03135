' Form for editing the endorser (foliador) imprint settings: font, size, bold/italic/embedded
' flags, position, X/Y offsets, count step and a text template. On load it fills the font list,
' has Class_ntnConfiguradorFoliador read the stored settings, and copies them into the controls.
' On save it copies the controls back into a new instance of that class and calls its write
' method. A token combo box appends template placeholders or literals to the text field.
Option Strict Off
Option Explicit On 
Imports System.Runtime.InteropServices

Friend Class FrmConfigurarFoliador
    Inherits System.Windows.Forms.Form
    'Configurar Foliador

#Region "Declaraciones y funciones del API"
    ''' <summary>
    ''' Win32 INI-file profile functions, declared in their ANSI ("A") forms so that VB strings are
    ''' marshalled as ANSI.
    ''' </summary>
    Private Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Standard Win32 maximum path length, usable as a buffer size for GetPrivateProfileString.
    ''' </summary>
    Const MAX_PATH As Integer = 260

#End Region

    Public strArch As String
    ''' <summary>
    ''' Holds the message of the last exception caught while loading or saving, so the caller can
    ''' inspect it after the form closes.
    ''' </summary>
    Public strmenserror As String
    Public vmostrartwain As Boolean
    Public vactivadoant As Boolean
    Public vactivadoantImpr As Boolean

    Private mstrcadenasGarmevia As String
    Public Property StrIdExpImprinter() As String
        Get
            Return mstrcadenasGarmevia
        End Get
        Set(ByVal value As String)
            mstrcadenasGarmevia = value
        End Set
    End Property

    Private mstrCadenaNombreGarmevia As String
    Public Property strNomExpImprinter() As String
        Get
            Return mstrCadenaNombreGarmevia
        End Get
        Set(ByVal value As String)
            mstrCadenaNombreGarmevia = value
        End Set
    End Property


    ''' <summary>
    ''' Combo boxes are stored by SelectedIndex rather than text, so the stored font value only
    ''' matches if the font list is rebuilt in the same order on the next load.
    ''' </summary>
    Private Sub btn_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Write.Click
        Try

            Dim objfoliador As New Class_ntnConfiguradorFoliador
            objfoliador.Fuente = CbFuente.SelectedIndex
            objfoliador.TamFuente = cbTamFuente.SelectedIndex
            objfoliador.Posicion = cbPosicion.SelectedIndex
            ' CSng throws on empty or non-numeric text. The Catch then shows the message and the
            ' write step is skipped, so nothing is saved.
            objfoliador.DespalzamientoHorizontal = CSng(txt_XOffset.Text)
            objfoliador.DespalzamientoVertical = CSng(txt_YOffset.Text)
            objfoliador.Incremento = cboEndorserCountStep.SelectedIndex
            objfoliador.Texto = txt_String.Text

            ' The three checkboxes map to 1/0. An Indeterminate state counts as unchecked and is
            ' stored as 0.
            If chk_Bold.CheckState = System.Windows.Forms.CheckState.Checked Then
                objfoliador.FuenteNegrita = 1
            Else
                objfoliador.FuenteNegrita = 0
            End If
            If ChkItálica.CheckState = System.Windows.Forms.CheckState.Checked Then
                objfoliador.FuenteItalica = 1
            Else
                objfoliador.FuenteItalica = 0
            End If
            If ChkEmbebida.CheckState = System.Windows.Forms.CheckState.Checked Then
                objfoliador.FuenteEmebedida = 1
            Else
                objfoliador.FuenteEmebedida = 0
            End If

            objfoliador.EscribirPropiedadesConfiguracion()


        Catch ex As Exception
            MsgBox(ex.Message)
            strmenserror = ex.Message
        End Try
        ' Runs after both success and failure, so the form always closes and leaves no chance to
        ' correct the input.
        Me.Close()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Item order must match the avalues indexes below, because the selection handler uses
            ' the combo index directly as the array index.
            With ComboBox1
                .Items.Add(" ")
                .Items.Add("IdExpediente")
                .Items.Add("Nombre Documento")
                .Items.Add("Literal (Página)")
                .Items.Add("Literal (Pág)")
                .Items.Add("Literal (Folio)")
                .Items.Add("Literal (Cara)")
                .Items.Add("Número Página (1,2,...n)")
                .Items.Add("Número Total Páginas(1, 2,...n)")
                .Items.Add("Separador Literal 'de' ")
                .Items.Add("Separador Literal ',' ")
                .Items.Add("Separador Literal '/' ")
                .Items.Add("Separador Literal '\' ")
                .Items.Add("Separador Literal ':' ")
            End With

            avalues(0) = " "
            avalues(1) = "%IdExp%"
            avalues(2) = "%NomDoc%"
            avalues(3) = "Página"
            avalues(4) = "Pág"
            avalues(5) = "Folio"
            avalues(6) = "Cara"
            avalues(7) = "%NumPag%"
            avalues(8) = "%TotalPag%"
            avalues(9) = "de"
            avalues(10) = ","

            avalues(11) = "/"
            avalues(12) = "\"
            avalues(13) = ":"

            ' Fonts must be added before CbFuente.SelectedIndex is set below. An out-of-range
            ' index throws, and the Catch then skips every remaining field.
            Dim lfuentes As List(Of String) = ntnGdPicture.ObtenerListaFuentes
            For Each fuente As String In lfuentes
                CbFuente.Items.Add(fuente)
            Next

            LbNomEscaner.Text = "Configurador Foliador"
            Dim objfoliador As New Class_ntnConfiguradorFoliador

            objfoliador.ObtenerPropiedadesConfiguracion()

            CbFuente.SelectedIndex = objfoliador.Fuente
            cbTamFuente.SelectedIndex = objfoliador.TamFuente

            ' Any nonzero stored flag shows as checked, which mirrors the 1/0 written by
            ' btn_Write_Click.
            If objfoliador.FuenteNegrita = 0 Then
                chk_Bold.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                chk_Bold.CheckState = System.Windows.Forms.CheckState.Checked
            End If


            If objfoliador.FuenteItalica = 0 Then
                ChkItálica.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                ChkItálica.CheckState = System.Windows.Forms.CheckState.Checked
            End If

            If objfoliador.FuenteEmebedida = 0 Then
                ChkEmbebida.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                ChkEmbebida.CheckState = System.Windows.Forms.CheckState.Checked
            End If

            cbPosicion.SelectedIndex = objfoliador.Posicion
            txt_XOffset.Text = objfoliador.DespalzamientoHorizontal.ToString

            txt_YOffset.Text = objfoliador.DespalzamientoVertical.ToString

            cboEndorserCountStep.SelectedIndex = objfoliador.Incremento

            txt_String.Text = objfoliador.Texto

        Catch ex As Exception
            MsgBox(ex.Message)
            strmenserror = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Field initialisers run when the form is constructed, so the array exists before Form1_Load
    ''' fills it. Only indexes 0 to 13 are assigned.
    ''' </summary>
    Dim avalues(23) As String
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Appends the token for the chosen item. Resetting the index to 0 fires this handler again
        ' and appends avalues(0), a space. For example, picking "IdExpediente" on the text "A"
        ' gives "A%IdExp% ". The second run sets the index to 0 again, which is unchanged, so the
        ' recursion stops there.
        txt_String.Text = (txt_String.Text) & avalues(ComboBox1.SelectedIndex)
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Marks the dialog as cancelled and closes it without writing any settings.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub cmdayuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdayuda.Click
        Try

        Catch ex As Exception

        End Try

    End Sub

End Class
