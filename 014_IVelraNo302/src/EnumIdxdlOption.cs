/*
 * Lists option identifiers 0 to 5, which IIsxdl.SetOption takes together with a string value.
 */
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
    [
       Guid("DB7D8D13-8BB0-4E73-B53A-1755240E0467")
    ]
    public enum EnumIdxdlOption : int
    {
        Title = 0,
        Simple = 1,
        Label = 2,
        Description = 3,
        Language = 4,
        Smallwizardimage = 5
    }
}
