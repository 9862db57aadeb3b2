using Lorlavex.Shared;

namespace Lorlavex.LexiconKit
{
	/// <summary>
	/// Lightweight handle: it stores only IDs and the shared NLorlavexLM, so every property and method
	/// queries the LM on each call and nothing is cached.
	/// </summary>
	public class NLorlavexLexiconWord
	{		
		private int m_nWordID;				
		private int m_nLexiconID;		
		private NLorlavexLM m_LorlavexLM;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public NLorlavexLexiconWord(NLorlavexLM nLorlavexLM, int nLexiconID, int nWordID) 
		{		
			m_LorlavexLM = nLorlavexLM;
			m_nLexiconID = nLexiconID;					
			m_nWordID = nWordID;			
		}

		/// <summary>
		/// Get the spelling for this word. 
		/// </summary>
		public string Spelling
		{
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return m_LorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.kLorlavexResourceWordSpelling, m_nLexiconID, m_nWordID, 0);}			
		}

		/// <summary>
		/// Retrieve the number of resources asssociated with this lexicon entry. 
		/// </summary>
		/// <param name="eLorlavexSpeechResource"> the type of resource </param>
		/// <returns>The number of resources of that resource type </returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public int GetResourceCount(LorlavexSpeechResource eLorlavexSpeechResource)
		{
			// The word ID narrows the count to this entry, whereas the lexicon-level count passes
			// 0 in this slot to cover the whole lexicon.
			return m_LorlavexLM.GetResourceCount(eLorlavexSpeechResource,m_nLexiconID,m_nWordID);							
		}

		/// <summary>
		/// Get the pronunciation at a particular index.
		/// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public NLorlavexLexiconWordPronunciation GetLorlavexLexiconWordPronunciation(int nPronunciationID)
		{						
			// Each call builds a new pronunciation handle; the index is passed through unchecked,
			// so an out-of-range ID surfaces only when the handle queries the LM.
			return new NLorlavexLexiconWordPronunciation(m_LorlavexLM, m_nLexiconID, m_nWordID, nPronunciationID);
		}			
	}

	/// <summary>
	/// Like the word handle, this keeps only the LM and lexicon ID; entries are reached through
	/// GetLorlavexLexiconWord, which builds a fresh handle each time.
	/// </summary>
	public class NLorlavexLexicon	
	{		
		private int m_nLexiconID;		
		private NLorlavexLM m_LorlavexLM;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public NLorlavexLexicon(NLorlavexLM nLorlavexLM, int nLexiconID) 
		{
			m_LorlavexLM = nLorlavexLM;
			m_nLexiconID = nLexiconID;
		}

        /// <summary>
		/// Get the speech resource that is loaded into the LM. 	
		/// </summary>			
		public LorlavexSpeechResource SpeechResource
		{
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return (LorlavexSpeechResource)m_LorlavexLM.GetResourceNumberProperty(LorlavexResourceNumberProperty.kLorlavexResourceLexiconSpeechResource, m_nLexiconID, 0, 0);}			
		}

		/// <summary>
		/// Get a lorlavex lexicon word.  
		/// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public NLorlavexLexiconWord GetLorlavexLexiconWord(int nWordID)
		{			
			// The word ID is not validated here, so an invalid ID only shows up when the returned
			// handle is queried.
			return new NLorlavexLexiconWord(m_LorlavexLM,m_nLexiconID,nWordID);
		}

		/// <summary>
		/// Retrieve the total number of resources.  	
		/// </summary>
		/// <param name="eLorlavexSpeechResource"> the type of resource </param>
		/// <returns>The total number of all resources of the specified resource type eLorlavexSpeechResource </returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public int GetResourceCount(LorlavexSpeechResource eLorlavexSpeechResource)
		{
			// Passing 0 as the word ID asks for the total across the lexicon rather than one
			// entry.
			return m_LorlavexLM.GetResourceCount(eLorlavexSpeechResource,m_nLexiconID,0);							
		}
				
		/// <summary>
		/// Get the engine assigned to this lexicon. 
		/// </summary>
		public string Engine
		{ 			
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get 
            {
                return m_LorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.kLorlavexResourceLexiconEngine, m_nLexiconID, 0, 0);
            }
		}

		/// <summary>
		/// Get the language assigned to this lexicon. 
		/// </summary>
		public string Language
		{ 			
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get 
            {
                return m_LorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.kLorlavexResourceLexiconLanguage, m_nLexiconID, 0, 0);				
            }
		}

		/// <summary>
		/// Get the name assigned to this lexicon. 
		/// </summary>
		public string Name
		{ 			
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get 
            {
                return m_LorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.kLorlavexResourceLexiconName, m_nLexiconID, 0, 0);
			} 
		}
	}
}
