Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports PixelLab.Wpf
Imports PixelLab.Wpf.Transitions
Imports System.Globalization

Namespace Views

''' <summary>
''' Code-behind for the main window: it keeps five colour pickers in sync with the ColorsSetting
''' values, switches the picture scroll mode and sets the interface language.
''' </summary>
Public Class MainView

    ''' <summary>
    ''' InitializeComponent must run first, because the named pickers exist only after it; each
    ''' picker then shows its stored ColorsSetting value.
    ''' </summary>
    Sub New()

        InitializeComponent()

        basicColorPicker.Color = ColorsSetting.Default.BackGroundColor
        basicColorPickerFore.Color = ColorsSetting.Default.ForeGroundColor
        basicColorPickerHigh.Color = ColorsSetting.Default.High
        basicColorPickerSelected.Color = ColorsSetting.Default.Selected
        basicColorPickerLetter.Color = ColorsSetting.Default.Letter

    End Sub

    ''' <summary>
    ''' With horizontal scrolling disabled, the ScrollViewer limits the content to the viewport
    ''' width, while vertical Auto still lets tall content scroll; Handled stops the routed event
    ''' from bubbling further.
    ''' </summary>
    Private Sub FitToWidth_Checked(sender As Object, e As RoutedEventArgs)

        scrollPicture.HorizontalScrollBarVisibility = System.Windows.Controls.ScrollBarVisibility.Disabled
        scrollPicture.VerticalScrollBarVisibility = System.Windows.Controls.ScrollBarVisibility.Auto
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Disabling both bars constrains the content to the viewport in both directions.
    ''' </summary>
    Private Sub FitToHeight_Checked(sender As Object, e As RoutedEventArgs)

        scrollPicture.HorizontalScrollBarVisibility = System.Windows.Controls.ScrollBarVisibility.Disabled
        scrollPicture.VerticalScrollBarVisibility = System.Windows.Controls.ScrollBarVisibility.Disabled
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Five list boxes share this handler. The selected item's Name is read through late binding
    ''' and parsed by BrushConverter, so a colour name such as "Red" yields a SolidColorBrush whose
    ''' Color is taken.
    ''' </summary>
    Private Sub lbPaneles_Selected(sender As Object, e As RoutedEventArgs)

        Dim converter As New BrushConverter()

        Dim c As Color = DirectCast(converter.ConvertFromString(CStr(sender.SelectedValue.Name)), SolidColorBrush).Color


        ' The list box that raised the event decides which setting and matching picker receive the
        ' colour; any other source name leaves both unchanged.
        Select Case e.Source.Name

            Case "lbPaneles"

                ColorsSetting.Default.BackGroundColor = c
                basicColorPicker.Color = c

            Case "lbPanelesFore"

                ColorsSetting.Default.ForeGroundColor = c
                basicColorPickerFore.Color = c

            Case "lbPanelesHigh"

                ColorsSetting.Default.High = c
                basicColorPickerHigh.Color = c

            Case "lbPanelesLetter"

                ColorsSetting.Default.Letter = c
                basicColorPickerLetter.Color = c

            Case "lbPanelesSelected"

                ColorsSetting.Default.Selected = c
                basicColorPickerSelected.Color = c

        End Select

    End Sub

    ''' <summary>
    ''' Reset returns every ColorsSetting value to its default, and the pickers are refreshed
    ''' afterwards so that the UI shows those defaults.
    ''' </summary>
    Private Sub RestoreColorSinConv(sender As Object, e As RoutedEventArgs)

        ColorsSetting.Default.Reset()

        basicColorPicker.Color = ColorsSetting.Default.BackGroundColor
        basicColorPickerFore.Color = ColorsSetting.Default.ForeGroundColor
        basicColorPickerHigh.Color = ColorsSetting.Default.High
        basicColorPickerSelected.Color = ColorsSetting.Default.Selected
        basicColorPickerLetter.Color = ColorsSetting.Default.Letter

    End Sub

    ''' <summary>
    ''' The event arguments are not read; the handler saves whatever ColorsSetting currently holds.
    ''' </summary>
    Private Sub basicColorPicker_ColorChanged(sender As Object, e As System.Windows.RoutedPropertyChangedEventArgs(Of System.Windows.Media.Color))
        ColorsSetting.Default.Save()
    End Sub

    ''' <summary>
    ''' This keeps the selected row visible. Any failure appears in a message box instead of
    ''' propagating out of the event.
    ''' </summary>
    Private Sub _data_SelectionChanged(sender As Object, e As SelectionChangedEventArgs)

        Try
            Me._data.ScrollIntoView(Me._data.SelectedItem)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Changing the LocalizeDictionary culture switches the localized text to Spanish; the same
    ''' code is stored in GeneralOptions and saved.
    ''' </summary>
    Private Sub CambiarEspanol_Click(sender As Object, e As RoutedEventArgs)

        Dim culture As CultureInfo = CultureInfo.CreateSpecificCulture("es-ES")

        WPFLocalizeExtension.Engine.LocalizeDictionary.Instance.Culture = culture
        GeneralOptions.Default.Language = "es-ES"
        GeneralOptions.Default.Save()

    End Sub

    ''' <summary>
    ''' Mirrors the Spanish handler with British English, updating both the live culture and the
    ''' saved option.
    ''' </summary>
    Private Sub CambiarIngles_Click(sender As Object, e As RoutedEventArgs)

        Dim culture As CultureInfo = CultureInfo.CreateSpecificCulture("en-GB")
        WPFLocalizeExtension.Engine.LocalizeDictionary.Instance.Culture = culture

        GeneralOptions.Default.Language = "en-GB"
        GeneralOptions.Default.Save()

    End Sub

    Private Sub digitalizarBtn_Click(sender As Object, e As RoutedEventArgs)

    End Sub

    Private Sub procesarArchivoBtn_Click(sender As Object, e As RoutedEventArgs)

    End Sub

    Private Sub procesarCarpetaBtn_Click(sender As Object, e As RoutedEventArgs)

    End Sub

    Private Sub visualizarBtn_Click(sender As Object, e As RoutedEventArgs)

    End Sub

    Private Sub expedientesBtn_Click(sender As Object, e As RoutedEventArgs)

    End Sub

    Private Sub sinprocesarBtn_Click(sender As Object, e As RoutedEventArgs)

    End Sub


End Class

End Namespace
