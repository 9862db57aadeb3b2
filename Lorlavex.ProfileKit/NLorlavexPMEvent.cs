using System;
using Lorlavex.Shared;
using System.Runtime.CompilerServices;

namespace Lorlavex.ProfileKit
{
    /// <summary>
    /// Each property queries _lorlavexObject on every access using _resourceIndex; nothing is cached
    /// here, so read a value once into a local if it is needed more than once.
    /// </summary>
    public class NLorlavexPMEvent
    {
        private int _resourceIndex;
        private NLorlavexObject _lorlavexObject;

        /// <summary>
        /// Views the event at resourceIndex of lorlavexObject, the object that raised it.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public NLorlavexPMEvent(NLorlavexObject lorlavexObject, int resourceIndex)
        {
            _lorlavexObject = lorlavexObject;
            _resourceIndex = resourceIndex;
        }

        public LorlavexCallback LorlavexCallback
        {
            // Casting an int to an enum never checks it, so a number with no matching
            // LorlavexCallback member passes through as an undefined value.
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return (LorlavexCallback)_lorlavexObject.GetResourceNumberProperty(Lorlavex.Shared.LorlavexResourceNumberProperty.LorlavexCallback, _resourceIndex, 0, 0); } 
        }
        
        public string Command
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return _lorlavexObject.GetResourceStringProperty(Lorlavex.Shared.LorlavexResourceStringProperty.Command, _resourceIndex, 0, 0); } 
        }
        
        public string File
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return _lorlavexObject.GetResourceStringProperty(Lorlavex.Shared.LorlavexResourceStringProperty.File, _resourceIndex, 0, 0); } 
        }
        
        public string Function
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return _lorlavexObject.GetResourceStringProperty(Lorlavex.Shared.LorlavexResourceStringProperty.Function, _resourceIndex, 0, 0); } 
        }
        
        public int ID
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return _lorlavexObject.GetResourceNumberProperty(Lorlavex.Shared.LorlavexResourceNumberProperty.ID, _resourceIndex, 0, 0); } 
        }
        
        public LorlavexEngineInterference Interference
        {
            // As with LorlavexCallback, an unlisted number becomes an undefined
            // LorlavexEngineInterference value rather than an error.
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return (LorlavexEngineInterference)_lorlavexObject.GetResourceNumberProperty(Lorlavex.Shared.LorlavexResourceNumberProperty.Interference, _resourceIndex, 0, 0); } 
        }
        
        public string Phrase
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return _lorlavexObject.GetResourceStringProperty(Lorlavex.Shared.LorlavexResourceStringProperty.Phrase, _resourceIndex, 0, 0); } 
        }
        
        public int Progress
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return _lorlavexObject.GetResourceNumberProperty(Lorlavex.Shared.LorlavexResourceNumberProperty.Progress, _resourceIndex, 0, 0); } 
        }
        
        public string Text
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return _lorlavexObject.GetResourceStringProperty(Lorlavex.Shared.LorlavexResourceStringProperty.Text, _resourceIndex, 0, 0); } 
        }
        
        
        public DateTime TimeStampBegin
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { 
                // The value is read as Windows file time, in 100-nanosecond ticks since 1601-01-01
                // UTC.
                ulong fileTime = _lorlavexObject.GetResourceLargeNumberProperty(Lorlavex.Shared.LorlavexResourceNumberProperty.TimeStamp, _resourceIndex, 0, 0); 
                // The unchecked cast turns values above long.MaxValue into negative numbers, and
                // FromFileTimeUtc throws ArgumentOutOfRangeException for those. A value of 0 gives
                // 1601-01-01 00:00 UTC.
                return DateTime.FromFileTimeUtc((long)fileTime);
            }
        }
        
        public DateTime TimeStampEnd
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { 
                ulong fileTime = _lorlavexObject.GetResourceLargeNumberProperty(Lorlavex.Shared.LorlavexResourceNumberProperty.TimeStampEnd, _resourceIndex, 0, 0); 
                return DateTime.FromFileTimeUtc((long)fileTime);
            }
        }
    }
}
