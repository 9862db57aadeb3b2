using System;

namespace Lorlavex.Shared
{
/// <summary>
/// Details of a HasEvent: the two parameters last given to SetCallbackParms.
/// </summary>
public class HasEventArgs: EventArgs
{
    public HasEventArgs(object parm1, object parm2)
    {
        Parm1 = parm1;
        Parm2 = parm2;
    }

    public object Parm1 { get; }

    public object Parm2 { get; }
}
}
