' Puts Spanish captions on the menu of a GdPicture viewer. Translate takes the viewer and makes
' one call per menu item, replacing the caption of each entry identified by a TranslateES
' constant. The groups are pages and GIF playback, rotation and mirroring, scrollbars and
' clipboard, zoom, fitting to the viewer, the left-click tool and image quality. The class has no
' fields, so the same instance can translate any number of viewers.
Imports GdPicture9


Public Class ntnGdViewerTranslator

    ''' <summary>
    ''' Each call changes the text of just one item, so items not listed here keep their existing
    ''' captions.
    ''' </summary>
    Public Sub Translate(ByVal _viewer As GdPicture9.GdViewer)

        ' The constants follow a prefix pattern: GDV_MENU_PAGES names a group and each
        ' GDV_MENU_PAGES_* names one of its entries. Each block therefore starts with the group
        ' caption.
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_PAGES, "Páginas/Marcos")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_PAGES_FIRST, "Ir a la primera")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_PAGES_PREVIOUS, "Ir a la anterior")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_PAGES_NEXT, "Ir a la siguiente")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_PAGES_LAST, "Ir a la última")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_PAGES_PLAY_GIF, "Reproducir Gif")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_PAGES_STOP_GIF, "Parar animación Gif")

        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP, "Rotar/Reflejar")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP_90, "Rotar 90°")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP_180, "Rotar 180°")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP_270, "Rotar 270°")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP_HORIZONTAL, "Reflejar en X")
        ' The combined entries pair each angle with the horizontal flip, so their captions name
        ' both actions.
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP_90_AND_HORIZONTAL, "Rotar y Reflejar 90°")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP_180_AND_HORIZONTAL, "Rotar y Reflejar 180")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ROTATEFLIP_270_AND_HORIZONTAL, "Rotar y Reflejar 270")

        ' Scrollbars and the clipboard copy are single entries with no sub-items, placed before
        ' the zoom group.
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_SCROLLBARS, "Barras de desplazamiento")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_COPY_IMAGE_TO_CLIPBOARD, "Copiar al portapapeles")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ZOOM, "Zoom")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ZOOM_IN, "Zoom +")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ZOOM_OUT, "Zoom -")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ZOOM_NORMAL, "Zoom 100%")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_ZOOM_SELECTION, "Zoom al área seleccionada")

        ' The first two fit options differ only in whether the aspect ratio is kept, which the
        ' captions spell out in parentheses.
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_LOCK_TO_VIEWERSIZE, "Encajar en el visor (mantener proporciones)")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_LOCK_TO_VIEWERSIZE_SCALE, "Encajar en el visor (no mantener proporciones)")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_LOCK_TO_VIEWER_WIDTH, "Encajar al ancho del visor")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_LOCK_TO_VIEWER_HEIGHT, "Encajar al alto del visor")

        ' These captions describe what a left click does in the viewer: nothing, drag, select an
        ' area or zoom to an area.
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_CLICK, "Click izquierdo")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_CLICK_NOTHING, "Nada")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_CLICK_HAND, "Herramienta de arrastre")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_CLICK_SELECT, "Área de Selección")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_CLICK_ZOOM, "Área de zoom")

        ' The DITHERING constants are captioned as image quality. The _P variants get the "alta"
        ' (high) captions, which sets them apart from the plain bilinear and bicubic ones.
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_DITHERING, "Calidad de Imagen")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_DITHERING_AUTO, "Automática")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_DITHERING_LOW, "Calidad baja")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_DITHERING_BILINEAR, "Calidad bilinear")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_DITHERING_BICUBIC, "Calidad bicúbica")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_DITHERING_BILINEAR_P, "Calidad bilinear alta")
        _viewer.SetItemMenuCaption(TranslateES.GDV_MENU_DITHERING_BICUBIC_P, "Calidad bicúbica alta")

    End Sub
End Class
