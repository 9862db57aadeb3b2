using System;
using System.Collections.Generic;
using System.Threading;
using System.Runtime.InteropServices;
using Lorlavex.Shared;

namespace Lorlavex.LexiconKit
{
/// <summary>
/// Lexicon Manager Object
/// </summary>
public class NLorlavexLM: NLorlavexObject, IDisposable
{
    /// <summary>
    /// LORLAVEX event occurred
    /// </summary>
    public delegate void HasEventHandler(object source, HasEventArgs e);
    public event HasEventHandler HasEvent;

    /// <summary>
    /// The underlying COM object. Every wrapper method checks it for null and records E_NOINTERFACE
    /// instead of calling. After Dispose it is null, so later calls fail that same way rather than
    /// throwing.
    /// </summary>
    private NLexiconKitLib.NLorlavexLM mdotLex = null;
    /// <summary>
    /// Holds the last recorded error code. 0 after a successful call.
    /// </summary>
    private int mnErrorCode = 0;
    private string msErrorMessage = null;
    private string msErrorString = null;
    private object mCbParm1 = null;
    private object mCbParm2 = null;
    private object mParms = null;
    private bool mfDisposed = false;
    /// <summary>
    /// Not read or written.
    /// </summary>
    private Queue<HasEventArgs> mEventQueue = new Queue<HasEventArgs>();
    /// <summary>
    /// Shared by all instances. See FireEventHasEvent.
    /// </summary>
    static Mutex mtx = new Mutex();

    /// <summary>
    /// Creates the engine's lexicon manager and hooks its events to FireHasEvent. A failure to
    /// create it is recorded like any call's, and mdotLex stays null.
    /// </summary>
    /// <param name="parms">Object on which FireEventHasEvent invokes the handler, or the Control
    /// it marshals the handler to. null runs handlers on the event thread.</param>
    public NLorlavexLM(object parms)
    {
        mParms = parms;
        try
        {
            mdotLex = new NLexiconKitLib.NLorlavexLM();
            mdotLex.ClientHasEvent += new NLexiconKitLib._INLorlavexLMEvents_ClientHasEventEventHandler( this.FireHasEvent );
            clear_com_error();
        }
        catch( Exception e )
        {
             handle_com_error( e );
        }
    }


    /// <summary>
    /// Dispose.
    /// </summary>
    public void Dispose()
    {
        Dispose(true);
        GC.SuppressFinalize(this);
    }

    /// <summary>
    /// fDispose is ignored. There is no finalizer, so the COM object is released only through
    /// Dispose(). The flag makes repeat calls no-ops.
    /// </summary>
    private void Dispose(bool fDispose)
    {
        if( !mfDisposed )
        {
            mfDisposed = true;
            if (mdotLex!=null) {
                // Decrements the runtime callable wrapper's reference count. Other references to
                // the same object stop working once that count reaches zero.
                Marshal.ReleaseComObject (mdotLex);
                mdotLex = null;
            }
        }
    }

    /// <summary>
    /// Add Homograph Pronunciation data to a TTS resource
    /// </summary>
    /// <param name="eLorlavexSpeechResource">LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon or
    ///  LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon</param>
    /// <param name="sName">Name of the TTS resource.</param>
    /// <param name="sWord">Homograph</param>
    /// <param name="sPronunciation">TTS pronunciation</param>
    /// <param name="eLorlavexPartOfSpeech">Part of speech of homograph</param>
    /// <param name="nPronunciationType">See LorlavexPronunciationType for details</param>
    public void AddPronunciation( LorlavexSpeechResource eLorlavexSpeechResource
                                 ,string sName
                                 ,string sWord
                                 ,string sPronunciation
                                 ,LorlavexPartOfSpeech eLorlavexPartOfSpeech
                                 ,int nPronunciationType  )
    {
        // A null interface never throws. The failure is only recorded, so callers must check
        // GetLastError after each call.
        if( mdotLex!=null )
        {
            try
            {
                 // Enum values are cast by number between the wrapper and interop enums, so both
                 // enum definitions must keep the same numeric values.
                 mdotLex.AddPronunciation( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, sName, sWord, sPronunciation, (NLexiconKitLib.LorlavexPartOfSpeech)eLorlavexPartOfSpeech, nPronunciationType );
                 clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            // 2147500034 is passed as uint. It is not E_INVALIDARG, so it goes through
            // Marshal.GetExceptionForHR and message parsing.
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    //******************************************************************
    //*  Managed Code for AddResource Method                           *
    //******************************************************************
    /// <summary>
    /// Add Homograph Pronunciation data to a TTS resource
    /// </summary>
    /// <param name="eLorlavexSpeechResource">LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon or
    ///  LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon</param>
    /// <param name="nResourceID">ID of TTS resource.</param>
    /// <param name="sWord">Homograph</param>
    /// <param name="sPronunciation">TTS pronunciation</param>
    /// <param name="eLorlavexPartOfSpeech">Part of speech of homograph</param>
    /// <param name="nPronunciationType">See LorlavexPronunciationType for details</param>
    public void AddResource( LorlavexSpeechResource eLorlavexSpeechResource
                            ,int nResourceID
                            ,string sWord
                            ,string sPronunciation
                            ,LorlavexPartOfSpeech eLorlavexPartOfSpeech
                            ,int nPronunciationType  )
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.AddResource( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, nResourceID, sWord, sPronunciation, (NLexiconKitLib.LorlavexPartOfSpeech)eLorlavexPartOfSpeech, nPronunciationType );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    //******************************************************************
    //*  Managed Code for DefineResource Method                        *
    //******************************************************************
    /// <summary>
    /// Define a new TTS resource in the current SDK language, and return the generated resource ID.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">Type of lexicon.  For SAPI-TTS only private lexicon is valid.</param>
    /// <param name="sDescriptor1">Profile name for this lexicon</param>
    /// <param name="sDescriptor2">Voice for this lexicon</param>
    /// <returns>New resource ID. If no lexicon can be opened, ResourceID = 0</returns>
    public int DefineResource( LorlavexSpeechResource eLorlavexSpeechResource
                              ,string sDescriptor1
                              ,string sDescriptor2   )
    {
        // Stays 0 when the call fails or the interface is missing, and 0 is the documented failure
        // value.
        int nResourceID=0;

        if( mdotLex!=null )
        {
            try
            {
                nResourceID = mdotLex.DefineResource( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, sDescriptor1, sDescriptor2 );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return nResourceID;
    }

    //******************************************************************
    //*  Managed Code for DeleteResource Method                        *
    //******************************************************************
    /// <summary>
    /// Delete TTS resource.  Will return error if no lexicon of given name can be deleted.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon is
    ///  the only constant valid for this method.  For SAPI-TTS only private lexicon is valid.</param>
    /// <param name="strName">Name of TTS resource to delete</param>
    public void DeleteResource( LorlavexSpeechResource eLorlavexSpeechResource
                               ,string strName   )
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.DeleteResource( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, strName );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    //******************************************************************
    //*  Managed Code for DeletePronunciation Method                   *
    //******************************************************************
    /// <summary>
    /// Delete homograph pronunciation from a TTS resource.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon or
    ///  LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon</param>
    /// <param name="sName">Name of the TTS resource.</param>
    /// <param name="sWord">Homograph</param>
    /// <param name="sPronunciation">TTS pronunciation</param>
    /// <param name="eLorlavexPartOfSpeech">Part of speech of homograph</param>
    public void DeletePronunciation( LorlavexSpeechResource eLorlavexSpeechResource
                                   ,string sName
                                   ,string sWord
                                   ,string sPronunciation
                                   ,LorlavexPartOfSpeech eLorlavexPartOfSpeech )
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.DeletePronunciation( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, sName, sWord, sPronunciation, (NLexiconKitLib.LorlavexPartOfSpeech)eLorlavexPartOfSpeech );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    //******************************************************************
    //*  Managed Code for ExportResource Method                        *
    //******************************************************************
    /// <summary>
    /// Export homograph pronunciations from a lexicon, and save the homographs to a file.
    /// </summary>
    /// <param name="nResourceID">ID of lexicon to export from. Resource must already be opened</param>
    /// <param name="sFileName">Complete path name of the file to exported data to.</param>
    /// <param name="nOptions">Must be 0</param>
    public void ExportResource(int nResourceID, string sFileName, int nOptions)
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.ExportResource(nResourceID, sFileName, nOptions);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    /// <summary>
    /// Generate pronunciation for a word, using a specified TTS Engine.
    /// </summary>
    /// <param name="sWord">Word to be pronounced. Word should be in the current lexicon</param>
    /// <param name="sEngine">Not used</param>
    /// <param name="eLorlavexPartOfSpeech">Not used</param>
    /// <returns>String with pronunctiation for word in the first engine entry for it.</returns>
    public string GeneratePhonemes( string sWord
                                   ,string sEngine
                                   ,LorlavexPartOfSpeech eLorlavexPartOfSpeech )
    {
        // Returned empty on failure. An empty result cannot be told apart from a word with no
        // phonemes unless GetLastError is checked.
        string sPhonemes="";

        if( mdotLex!=null )
        {
            try
            {
                // A null result from COM casts to null, not "", so callers may see either.
                sPhonemes = (string)mdotLex.GeneratePhonemes( sWord, sEngine, (NLexiconKitLib.LorlavexPartOfSpeech)eLorlavexPartOfSpeech );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return sPhonemes;
    }

    /// <summary>
    /// Gets instance of the Lorlavex Engine object
    /// </summary>
    /// <param name="nEngineID">Lorlavex SDK Engine ID. LorlavexSpeechEngine = 0</param>
    /// <returns>instance of the Lorlavex Engine object matching the given ID.</returns>
    public NLorlavexEngine GetLorlavexEngine(int nEngineID)
    {
        // No COM call is made and no error state changes. The ID is passed through unchecked.
        return new NLorlavexEngine( this, nEngineID );
    }

    /// <summary>
    /// Gets instance of the Lorlavex Lexicon object
    /// </summary>
    /// <param name="nLexiconID">Lorlavex SDK Lexicon or Resource ID.</param>
    /// <remarks>Only SharedLexicon and LorlavexLexicon are supported.</remarks>
    /// <returns>instance of a Lorlavex Lexicon object matching the given ID.</returns>
    public NLorlavexLexicon GetLorlavexLexicon(int nLexiconID)
    {
        return new NLorlavexLexicon( this, nLexiconID );
    }

    /// <summary>
    /// Gets instance of a NLorlavexLMEvent object
    /// </summary>
    /// <param name="nEventID">Lorlavex SDK LM Event Id</param>
    /// <returns>instance of a NLorlavexLMEvent object matching the given ID.</returns>
    public NLorlavexLMEvent GetLorlavexLMEvent(int nEventID)
    {
        return new NLorlavexLMEvent( this, nEventID );
    }

    /// <summary>
    /// Gets the last Lorlavex Rc error for this Lexicon Object.
    /// </summary>
    /// <returns>Lorlavex Rc short error code.</returns>
    public override int GetLastError()
    {
        return mnErrorCode;
    }

    /// <summary>
    /// Gets the error message set by last Lexicon SDK Exception
    /// </summary>
    /// <returns>error message string.</returns>
    public override string GetLastErrorMessage()
    {
        return msErrorMessage;
    }

    /// <summary>
    /// Gets the Lorlavex Rc error string for the last Lorlavex Rc error for this Lexicon Object.
    /// </summary>
    /// <returns>error String.</returns>
    public override string GetLastErrorString()
    {
        return msErrorString;
    }

    /// <summary>
    /// Gets part of speech information from homograph resource.
    /// </summary>
    /// <remarks>
    /// Returns the part of speech information for a given homograph entry and indexed pronunciation.
    /// </remarks>
    /// <param name="eLorlavexSpeechResource">Only LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon and
    ///  LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon constants are valid for this method.</param>
    /// <param name="sName">Name of TTS resource</param>
    /// <param name="sWord">Homograph</param>
    /// <param name="nIndex">index into homograph object of pronunciation.
    /// All Parts of speech can be found by starting nIndex at 0 and incrementing it until
    /// LorlavexWordPronunciation is returned.
    /// </param>
    /// <returns>Part of speech of the indexed pronunciation.</returns>
    public LorlavexPartOfSpeech GetPartOfSpeech( LorlavexSpeechResource eLorlavexSpeechResource
                                            ,string sName
                                            ,string sWord
                                            ,int nIndex )
    {
        // 0 is returned on failure, whatever part of speech 0 stands for. Use GetLastError to tell
        // the cases apart.
        LorlavexPartOfSpeech eLorlavexPartOfSpeech = 0;

        if( mdotLex!=null )
        {
            try
            {
                eLorlavexPartOfSpeech = (LorlavexPartOfSpeech)mdotLex.GetPartOfSpeech( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, sName, sWord, nIndex );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return eLorlavexPartOfSpeech;
    }

    /// <summary>Get information about homograph, which is pronounceable with the given word</summary>
    /// <param name="sWord">Word to find homograph information when stored in a lexicon of this
    /// pronounceable type.</param>
    /// <returns>
    /// Indication of pronounceable type. 0=Text; 1=OrthoBoundary; 2=Orthography; 3=FloatDate; 4=IntDate;
    /// 5=IntCurrency; 6=FloatCurrency; 7=IntNumeric; 8=FloatNumeric; 9=Telephone;
    /// 10=IntTime; 11=FloatTime; 12=Character; 13=URL; 14=E-Mail; 15=Address
    ///</returns>
    public LorlavexWordPronounceable GetPronounceable(string sWord)
    {
        // On failure 0 is returned, which the summary lists as Text.
        LorlavexWordPronounceable enumPronounceable = 0;

        if( mdotLex!=null )
        {
            try
            {
                enumPronounceable = (LorlavexWordPronounceable)mdotLex.GetPronounceable(sWord);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return enumPronounceable;
    }

    //******************************************************************
    //*  Managed Code for GetPronunciation Method                      *
    //******************************************************************
    /// <summary>
    /// Gets homogrpah pronunciation information from homograph resource.
    /// </summary>
    /// <remarks>Returns the pronunciation information for a given homograph entry and
    /// indexed pronunciation type.</remarks>
    /// <param name="eLorlavexSpeechResource">Only LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon
    /// or LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon enumeration constants are valid for
    /// this method.</param>
    /// <param name="sName">Name of TTS resource.</param>
    /// <param name="sWord">Homograph</param>
    /// <param name="nIndex">Index of homograph pronunication into all part of speech objects.
    /// All pronunciations are return by starting with an Index nIndex of 0 and incrementing
    /// it until LorlavexSpeechError::SpeechErrorBadObject is returned.
    /// </param>
    /// <returns>Pronunciation String.  Empty String if there is no matching pronunciation information.</returns>
    public string GetPronunciation( LorlavexSpeechResource eLorlavexSpeechResource
                                   ,string sName
                                   ,string sWord
                                   ,int nIndex    )
    {
        // Empty on failure. When enumerating by index, an error code, not the empty string alone,
        // marks the end.
        string sPronounciation="";

        if( mdotLex!=null )
        {
            try
            {
                sPronounciation = (string)mdotLex.GetPronunciation( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, sName, sWord, nIndex );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return sPronounciation;
    }

    //******************************************************************
    //*  Managed Code for GetResourceCount Method                      *
    //******************************************************************
    /// <summary>
    /// Get resource property count from lexicon resource.  Allows for recursive retrieval of all
    /// lexicon resources and homograph sub-resources.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">LorlavexSpeechResource.lorlavexSpeechResource_AvailableProfile or
    /// LorlavexSpeechResource.lorlavexSpeechResource_LexiconProfile or
    /// LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon or
    /// LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon</param>
    /// <param name="nIndex1">Index into property group or first level resources.
    /// Use zero to retrieve the number of property groups or the number of first level
    /// resources.</param>
    /// <param name="nIndex2">Index into second level resources.
    /// Use zero to retrieve the total number of second level resources.</param>
    /// <returns>Failure = 0; Else Count of resource properties.</returns>
    public override int GetResourceCount( LorlavexSpeechResource eLorlavexSpeechResource
                                         ,int nIndex1
                                         ,int nIndex2 )
    {
        // 0 means failure or an empty count. Check GetLastError to tell them apart.
        int nCount=0;

        if( mdotLex!=null )
        {
            try
            {
                nCount = (int)mdotLex.GetResourceCount( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, nIndex1, nIndex2 );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return nCount;
    }

    //******************************************************************
    //*  Managed Code for GetResourceNumberProperty Method             *
    //******************************************************************
    /// <summary>
    /// Retrieve resource number property by enumerated property ID.
    /// </summary>
    /// <remarks>
    /// The enumerated properties are returned structures of numbers from
    /// the GetLorlavexResourceNumberProperty() function call.  The function is intended to be used
    /// by run time profile selectors to allow a graphical user to pick from the set of available
    /// LorlavexProfiles.  The index values for the profiles are first set with the
    /// NLorlavexLM::SetNumberProperty() function call.  Values for indexes all start at 0.
    /// The count of indexes available is first retrieved with the
    /// NLorlavexLM::GetResourceCount() function call and indexes are set for 0 through the count
    /// returned minus 1.
    /// </remarks>
    /// <param name="eLorlavexResourceNumberProperty">Only
    /// LorlavexResourceNumberProperty.lorlavexResourceNumberProperty_AvailableResource and
    /// LorlavexResourceNumberProperty.lorlavexResourceNumberProperty_ResourceType
    /// are valid for this property.</param>
    /// <param name="nIndex1">Mulit-dimension index - slot ID.</param>
    /// <param name="nIndex2">Mulit-dimension index - Resource ID.</param>
    /// <param name="nIndex3">Mulit-dimension index - word length.</param>
    /// <returns>Failure = 0; Else Value of Resource Number Property</returns>
    public override int GetResourceNumberProperty( LorlavexResourceNumberProperty eLorlavexResourceNumberProperty
                                                  ,int nIndex1
                                                  ,int nIndex2
                                                  ,int nIndex3 )
    {
        // Failure also yields 0, same as a genuine zero property.
        int nPropertyValue=0;

        if( mdotLex!=null )
        {
            try
            {
                nPropertyValue = mdotLex.GetResourceNumberProperty( (NLexiconKitLib.LorlavexResourceNumberProperty)eLorlavexResourceNumberProperty, nIndex1, nIndex2, nIndex3 );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return nPropertyValue;
    }

    //******************************************************************
    //*  Managed Code for GetResourceStringProperty Method             *
    //******************************************************************
    /// <summary>
    /// Retrieve resource string property by enumerated property ID.
    /// </summary>
    /// <param name="eLorlavexResourceStringProperty">Resource string property to retrieve.</param>
    /// <param name="nIndex1">Mulit-dimension index - slot ID.</param>
    /// <param name="nIndex2">Mulit-dimension index - Resource ID.</param>
    /// <param name="nIndex3">Mulit-dimension index - word length.</param>
    /// <returns>Failure = empty string; Else Value of Resource String Property</returns>
    public override string GetResourceStringProperty( LorlavexResourceStringProperty eLorlavexResourceStringProperty
                                                  ,int nIndex1
                                                  ,int nIndex2
                                                  ,int nIndex3 )
    {
        string sProperty="";

        if( mdotLex!=null )
        {
            try
            {
                sProperty = (string)mdotLex.GetResourceStringProperty( (NLexiconKitLib.LorlavexResourceStringProperty)eLorlavexResourceStringProperty, nIndex1, nIndex2, nIndex3 );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return sProperty;
    }

    //******************************************************************
    //*  Managed Code for ImportResource Method                        *
    //******************************************************************
    /// <summary>
    /// Import homograph pronunciations into a lexicon, and save it to a file.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">Only LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon or
    /// LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon constants are valid for this method.
    /// </param>
    /// <param name="sFileName">Name of file to be imported</param>
    /// <param name="sName">Name of resource to import to.</param>
    /// <param name="nOptions">append or not.  0 = not append; 1 = append</param>
    public void ImportResource(LorlavexSpeechResource eLorlavexSpeechResource, string sFileName, string sName, int nOptions)
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.ImportResource((NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, sFileName, sName, nOptions);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    //******************************************************************
    //*  Managed Code for OpenResource Method                          *
    //******************************************************************
    /// <summary>
    /// Open TTS resource, and return the opened resource ID.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">Type of lexicon.  For SAPI-TTS only private lexicon is valid.</param>
    /// <param name="sName">Name of TTS resource to open.</param>
    /// <param name="sEngine">Name of engine to open with.</param>
    /// <remarks>Use null string to open with any engine.</remarks>
    /// <returns>Refererence number of the opened TTS resource.
    /// If no lexicon can be opened, Resource Reference = 0</returns>
    public int OpenResource( LorlavexSpeechResource eLorlavexSpeechResource
                            ,string sName
                            ,string sEngine )
    {
        // 0 on failure, so 0 must never be treated as a valid opened resource.
        int nResourceID=0;

        if( mdotLex!=null )
        {
            try
            {
                nResourceID = mdotLex.OpenResource( (NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, sName, sEngine );
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return nResourceID;
    }

    /// <summary>
    /// Register to receive all informational events from Lexicon Manager.
    /// </summary>
    /// <param name="eLorlavexCallback">Callback to register.</param>
    public void RegisterCallback(LorlavexCallback eLorlavexCallback)
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.RegisterCallback((NLexiconKitLib.LorlavexCallback)eLorlavexCallback);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    /// <summary>
    /// Remove existing homograph pronunciation.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">Resource to remove homograph pronunciation from.
    /// LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon is the only enumeration constant
    /// supported for this method.</param>
    /// <param name="nResourceID">ID of lexicon to remove pronunication string from.</param>
    /// <param name="sDescriptor1">Homograph</param>
    /// <param name="sDescriptor2">TTS pronunciation</param>
    /// <param name="nOptions">not used</param>
    public void RemoveResource( LorlavexSpeechResource eLorlavexSpeechResource
                               ,int nResourceID
                               ,string sDescriptor1
                               ,string sDescriptor2
                               ,int nOptions   )
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.RemoveResource((NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, nResourceID, sDescriptor1, sDescriptor2, nOptions);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    //******************************************************************
    //*  Managed Code for RetainResource Method                        *
    //******************************************************************
    /// <summary>
    /// Retain a TTS resource, and return the count of open users of the resource.
    /// </summary>
    /// <param name="eLorlavexSpeechResource">Type of lexicon.  For SAPI-TTS only private lexicon is valid.</param>
    /// <param name="nResourceID">User references for a TTS resource.</param>
    /// <returns>Refererence count of the opened TTS resource.
    /// If no lexicon can be opened, Resource Reference = 0</returns>
    public int RetainResource( LorlavexSpeechResource eLorlavexSpeechResource
                              ,int nResourceID ) 
    {
        // 0 here means failure, not a real count of zero users.
        int nResource=0;

        if( mdotLex!=null )
        {
            try
            {
                nResource = mdotLex.RetainResource((NLexiconKitLib.LorlavexSpeechResource)eLorlavexSpeechResource, nResourceID);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
        return nResource;
    }

    /// <summary>
    /// A place holder for Models.  Input parameters that can be passed during Callbacks to set parms.
    /// </summary>
    /// <param name="parm1">To be defined later</param>
    /// <param name="parm2">To be defined later</param>
    public void SetCallbackParms(object parm1, object parm2)
    {
        // Stored without a lock while event threads may read them. They are delivered on the next
        // event raised.
        mCbParm1 = parm1;
        mCbParm2 = parm2;
    }

    //******************************************************************
    //*  Managed Code for SetNumberProperty Method                     *
    //******************************************************************
    /// <summary>
    /// Set number property by enumerated property ID.
    /// </summary>
    /// <param name="eLorlavexNumberProperty">Property to be set</param>
    /// <param name="nVal">Number value of property.</param>
    public void SetNumberProperty(LorlavexNumberProperty eLorlavexNumberProperty, int nVal)
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.SetNumberProperty((NLexiconKitLib.LorlavexNumberProperty)eLorlavexNumberProperty, nVal);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    /// <summary>
    /// Set string property. If string property is to access a file system file,
    /// it is required for the path specified to exist and allow read/write access.
    /// </summary>
    /// <param name="eLorlavexStringProperty">Property to be set</param>
    /// <param name="sVal">String value of property. If this is to be a file path specified,
    /// specifed path must exist and allow read/write access.</param>
    public void SetStringProperty(LorlavexStringProperty eLorlavexStringProperty, string sVal)
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.SetStringProperty((NLexiconKitLib.LorlavexStringProperty)eLorlavexStringProperty, sVal);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    /// <summary>
    /// Display a pop-up window for Lorlavex Lexicon Properties.
    /// </summary>
    /// <param name="eLorlavexDialog">Type of Dialog</param>
    public void ShowDialog(LorlavexDialog eLorlavexDialog)
    {
        // A zero handle and empty strings are the defaults for the full overload.
        ShowDialog( eLorlavexDialog, IntPtr.Zero, "", "");
    }

    /// <summary>
    /// Display a modal window for Lexicon SDK Properties.
    /// </summary>
    /// <param name="eLorlavexDialog">Type of Dialog, The only type supported is LorlavexDialog.SDKDialogProperties</param>
    /// <param name="handle">Handle of the parent window. If value is 0 window will be on top.</param>
    /// <param name="sTitle">Not User</param>
    /// <param name="sOptions">Not User</param>
    public void ShowDialog(LorlavexDialog eLorlavexDialog, IntPtr handle, string sTitle, string sOptions)
    {
        if( mdotLex!=null )
        {
            try
            {
                // ToInt32 throws OverflowException on 64-bit when the handle value exceeds the int
                // range. That exception is thrown before the try block's COM call and is recorded
                // through the catch.
                mdotLex.ShowDialog((NLexiconKitLib.LorlavexDialog)eLorlavexDialog, handle.ToInt32(), sTitle, sOptions);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    /// <summary>
    /// Remove Callback existance.
    /// </summary>
    /// <param name="eLorlavexCallback">Callback reference to be removed. Use LorlavexCallback.callback_All to
    /// remove all callbacks.</param>
    public void UnregisterCallback(LorlavexCallback eLorlavexCallback)
    {
        if( mdotLex!=null )
        {
            try
            {
                mdotLex.UnregisterCallback((NLexiconKitLib.LorlavexCallback)eLorlavexCallback);
                clear_com_error();
            }
            catch( Exception e )
            {
                 handle_com_error( e );
            }
        }
        else
        {
            handle_com_error(2147500034);      //E_NOINTERFACE is 2147500034
        }
    }

    /// <summary>
    /// Internal use only.  Fires event to the client.
    /// </summary>
    public void FireHasEvent()
    {
        // Each event is raised on a new thread so the COM component's callback returns without
        // waiting for client handlers. As a result, handlers run off the caller's thread unless
        // mParms is a Control.
        new Thread( new ThreadStart( this.FireEventHasEvent ) ).Start();
    }

    /// <summary>
    /// Runs on the thread started by FireHasEvent. The callback parameters are read at delivery
    /// time, not when the event was fired, so a SetCallbackParms call in between changes what
    /// handlers receive.
    /// </summary>
    public void FireEventHasEvent()
    {
        HasEventArgs eArgs=null;
        object[] oArgs=null;

        // The mutex is static, so event delivery is serialized across all NLorlavexLM instances in
        // the process, not per object. A handler that blocks holds up events for every instance.
        mtx.WaitOne();
        if( HasEvent!=null )
        {
            // Arguments carry whatever SetCallbackParms last stored. They are null if it was never
            // called.
            eArgs = new HasEventArgs( mCbParm1, mCbParm2 );
            if( mParms!=null )
            {
                oArgs = new object[2];
                oArgs[0] = this;
                oArgs[1] = eArgs;
                try
                {
                    // A Control target marshals the handler onto that control's UI thread with a
                    // blocking Invoke, which Windows Forms requires for touching controls. Invoke
                    // blocks while holding the static mutex, so a UI thread that is itself waiting
                    // on this mutex would deadlock.
                    if( mParms is System.Windows.Forms.Control )
                        ((System.Windows.Forms.Control)mParms).Invoke(HasEvent, oArgs);
                    else
                        HasEvent.Method.Invoke(mParms, oArgs);
                    clear_com_error();
                }
                catch( Exception e )
                {
                     // A handler's exception is recorded, on this path and the direct one below,
                     // so it never escapes this thread and the mutex is always released.
                     handle_com_error( e );
                }
            }
            else
            {
                // Runs every subscriber synchronously on the event thread.
                try
                {
                    HasEvent( this, eArgs );
                }
                catch( Exception e )
                {
                     handle_com_error( e );
                }
            }
        }
        mtx.ReleaseMutex();
    }

    private void clear_com_error()
    {
        // Runs after every successful COM call, so GetLastError reflects only the most recent call
        // on this object, never an earlier failure.
        msErrorMessage = "";
        mnErrorCode = 0;
        // Even success produces a formatted status string from the shared resources, with 0 as the
        // code argument.
        msErrorString = String.Format( Lorlavex.Shared.Properties.Strings.m_strProcessException, 0 );
    }

    private void set_invalid_arg_error()
    {
        msErrorMessage = "Invalid argument.";
        // unchecked is required because 2147942487 is above int.MaxValue. The stored code is the
        // negative int with the same 32-bit pattern as the HRESULT.
        mnErrorCode = unchecked( (int)2147942487 );
        // The string shows the unsigned decimal value, not the negative int held in mnErrorCode.
        msErrorString = String.Format( "Error code {0}", 2147942487 );
    }

    private void handle_com_error( uint hr )
    {
        // E_INVALIDARG is handled directly, so the last-error fields match what a COMException
        // produces in the overload below.
        if( hr==2147942487 )     //E_INVALIDARG is 2147942487
        {
            set_invalid_arg_error();
        }
        else
        {
            // Marshal.GetExceptionForHR maps the HRESULT to a managed exception, so the same
            // message parsing used for caught exceptions also applies to codes reported directly.
            // The uint-to-int cast keeps the bit pattern, because failure HRESULTs have the high
            // bit set.
            handle_com_error( Marshal.GetExceptionForHR( (int)hr ) );
        }
    }

    private void handle_com_error( Exception e )
    {
        int pos=0;
        int nCode=0;

        // Matches on the type name string rather than the type, so any exception class named
        // COMException gets here. One with E_INVALIDARG is recorded as invalid argument; any other
        // HRESULT is recorded below with the exception's message.
        if( e.GetType().Name=="COMException" && e.HResult==unchecked( (int)2147942487 ) )
        {
            set_invalid_arg_error();
            return;
        }
        // The exception's own HRESULT is recorded, unless its message carries "0x800F" HRESULT
        // text, whose code is taken instead.
        msErrorMessage = e.Message;
        mnErrorCode = e.HResult;
        msErrorString = String.Format( Lorlavex.Shared.Properties.Strings.m_strProcessException, (uint)e.HResult );
        pos = msErrorMessage.IndexOf( "0x800F" );
        // The 8 characters after the 0x prefix must be there and be hex digits.
        if( pos>=0 && pos+10<=msErrorMessage.Length
            && Int32.TryParse( msErrorMessage.Substring( pos+2, 8 ), System.Globalization.NumberStyles.AllowHexSpecifier, null, out nCode ) )
        {
            // Takes the 10 characters of the HRESULT text, the "0x800F" prefix and the 4 hex
            // digits after it, starting at the match.
            msErrorString = msErrorMessage.Substring( pos, 10 ); //String of HEX Digits
            mnErrorCode = nCode;
        }
    }

}

}
