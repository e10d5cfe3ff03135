/// <summary>
/// Exposes resource key names as static read-only properties, each returning a string literal equal
/// to its own property name (for example Titulo returns "Titulo"). Callers can refer to a key
/// through a checked member instead of typing the literal. The class holds no state and needs no
/// order of calls, and every read returns the same constant.
/// </summary>
public static class HKResourceKeys
{


    public static string About1 { get { return "About1"; } }
    public static string About2 { get { return "About2"; } }
    public static string About3 { get { return "About3"; } }
    public static string Buscar { get { return "Buscar"; } }
    public static string Acercade { get { return "Acercade"; } }
    public static string DocumentoNoEncontrado { get { return "DocumentoNoEncontrado"; } }
    public static string ObtenerDesdeControl { get { return "ObtenerDesdeControl"; } }

    public static string AtajoEnUso { get { return "AtajoEnUso"; } }
    public static string Salir { get { return "Salir"; } }
    public static string Aceptar { get { return "Aceptar"; } }
    public static string AtajoNoRegistrado { get { return "AtajoNoRegistrado"; } }
    public static string ConfigurarAtajos { get { return "ConfigurarAtajos"; } }
    public static string DescripcionCorta { get { return "DescripcionCorta"; } }
    public static string Abrirbusqueda { get { return "Abrirbusqueda"; } }
    public static string Configurar { get { return "Configurar"; } }
    public static string ObtenerDesdePortapapales { get { return "ObtenerDesdePortapapales"; } }
    public static string NumeroDocumento { get { return "NumeroDocumento"; } }
    public static string Titulo { get { return "Titulo"; } }
    public static string SelectImageFolderdescription { get { return "SelectImageFolderdescription"; } }
}
