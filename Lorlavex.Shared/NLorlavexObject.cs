namespace Lorlavex.Shared
{
/// <summary>
/// Base of the kits' managed objects around the engine's COM objects: the last error of the most
/// recent call, and the resource queries that the event and resource views read through.
/// </summary>
public abstract class NLorlavexObject
{
    /// <summary>
    /// Gets the last error code. 0 after a successful call.
    /// </summary>
    public abstract int GetLastError();

    /// <summary>
    /// Gets the message of the last error.
    /// </summary>
    public abstract string GetLastErrorMessage();

    /// <summary>
    /// Gets the error string of the last error.
    /// </summary>
    public abstract string GetLastErrorString();

    /// <summary>
    /// Count of resources; 0 in an index slot counts all of that level.
    /// </summary>
    public abstract int GetResourceCount( LorlavexSpeechResource eLorlavexSpeechResource
                                         ,int nIndex1
                                         ,int nIndex2 );

    /// <summary>
    /// Resource number property by enumerated property ID.
    /// </summary>
    public abstract int GetResourceNumberProperty( LorlavexResourceNumberProperty eLorlavexResourceNumberProperty
                                                  ,int nIndex1
                                                  ,int nIndex2
                                                  ,int nIndex3 );

    /// <summary>
    /// Resource string property by enumerated property ID.
    /// </summary>
    public abstract string GetResourceStringProperty( LorlavexResourceStringProperty eLorlavexResourceStringProperty
                                                     ,int nIndex1
                                                     ,int nIndex2
                                                     ,int nIndex3 );

    /// <summary>
    /// Resource number property as a 64-bit unsigned value. By default the value of
    /// GetResourceNumberProperty, widened without sign extension.
    /// </summary>
    public virtual ulong GetResourceLargeNumberProperty( LorlavexResourceNumberProperty eLorlavexResourceNumberProperty
                                                        ,int nIndex1
                                                        ,int nIndex2
                                                        ,int nIndex3 )
    {
        return (uint)GetResourceNumberProperty( eLorlavexResourceNumberProperty, nIndex1, nIndex2, nIndex3 );
    }
}
}
