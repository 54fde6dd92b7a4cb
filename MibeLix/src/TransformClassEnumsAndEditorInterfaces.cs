#pragma warning disable 1591

namespace MibeLix
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The Guid is the class identifier used to create the COM object, and ClassInterfaceType.None
    /// means no extra class interface is generated, so the object is reached only through the
    /// interfaces it lists.
    /// </summary>
    [Guid("F97C6546-6737-4D6E-9388-A53E0860B83F")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class AudioEditor2TransformClass : IAudioEditor2Transform, AudioEditor2Transform
    {
        /// <summary>
        /// DispIds are the member IDs that late-bound calls dispatch on, and they are not
        /// contiguous (9, 20 to 29 and 35 to 49 are absent); renumbering one would send those calls
        /// to a different member.
        /// </summary>
        [DispId(1)]
        public virtual extern void Resample([In] float Rate);
        [DispId(2)]
        public virtual extern void PitchShift([In] float Rate);
        [DispId(3)]
        public virtual extern void TimeStretch([In] float Rate);
        [DispId(4)]
        public virtual extern void AddNoise([In] float dbNoiseLevel, [In] int NoiseType);
        /// <summary>
        /// When a C# caller omits TrimParam, TRIM_BOTH is written into the call site, so the
        /// component still receives an explicit value.
        /// </summary>
        [DispId(5)]
        public virtual extern void Trim([In] float dbTrimLevel, [In] float FadeTime, [In] TrimConstants TrimParam = TrimConstants.TRIM_BOTH);
        [DispId(6)]
        public virtual extern void DeleteSilence([In] float dbThreshold, [In] float AttackTime, [In] float ReleaseTime);
        [DispId(7)]
        public virtual extern void InsertSilence([In] int Millisec);
        [DispId(8)]
        public virtual extern void MixStereoChannels([In] float LLAmp, [In] float LRAmp, [In] float RLAmp, [In] float RRAmp);
        [DispId(10)]
        public virtual extern void Silence();
        [DispId(11)]
        public virtual extern void Reverse();
        [DispId(12)]
        public virtual extern void Invert();
        [DispId(13)]
        public virtual extern void Amplify([In] float Amp);
        [DispId(14)]
        public virtual extern void Fade([In] float AmpLeft, [In] float AmpRight);
        /// <summary>
        /// A bool in a COM interface method is marshaled as VARIANT_BOOL by default, so true
        /// reaches the component as -1.
        /// </summary>
        [DispId(15)]
        public virtual extern void Normalize([In] float Normalization, [In] bool DCBiasAdjust);
        [DispId(16)]
        public virtual extern void Vibrato([In] float SweepDepth, [In] float SweepFrequency, [In] float SweepPhase);
        [DispId(17)]
        public virtual extern void Envelope([In] ref System.Array EnvelopeArray);
        [DispId(18)]
        public virtual extern void Compressor([In] float dbThreshold, [In] float CompressionRate, [In] float RMSTime);
        [DispId(19)]
        public virtual extern void Expander([In] float dbThreshold, [In] float ExpansionRate, [In] float RMSTime);
        [DispId(30)]
        public virtual extern void Delay([In] float DelayTime, [In] float MixDepth, [In] float FeedBackGain);
        [DispId(31)]
        public virtual extern void Flanger([In] float DelayRate, [In] float MixDepth, [In] float FeedBackGain, [In] float SweepDepth, [In] float SweepRate, [In] float SweepPhase);
        [DispId(32)]
        public virtual extern void Chorus([In] float DelayRate, [In] float MixDepth, [In] float FeedBackGain, [In] float SweepDepth, [In] float SweepRate, [In] float SweepPhase);
        [DispId(33)]
        public virtual extern void Phaser([In] float DelayTime, [In] float MixDepth, [In] float FeedBackGain);
        [DispId(34)]
        public virtual extern void Reverb([In] float DelayTime, [In] float MixDepth, [In] float FeedBackGain, [In] float ReverbrationGain, [In] float ReverbrationFrequency, [In] int nTapDelay);
        [DispId(50)]
        public virtual extern void LowPassFilter([In] float Frequency, [In] float Steepness);
        [DispId(51)]
        public virtual extern void HighPassFilter([In] float Frequency, [In] float Steepness);
        [DispId(52)]
        public virtual extern void BandPassFilter([In] float Frequency, [In] float Steepness);
        [DispId(53)]
        public virtual extern void NotchFilter([In] float Frequency, [In] float Steepness);
        [DispId(54)]
        public virtual extern void PeakEQFilter([In] float dbGain, [In] float Frequency, [In] float Steepness);
        [DispId(55)]
        public virtual extern void LowShelfFilter([In] float dbGain, [In] float Frequency, [In] float Steepness);
        [DispId(56)]
        public virtual extern void HighShelfFilter([In] float dbGain, [In] float Frequency, [In] float Steepness);
        [DispId(57)]
        public virtual extern void Equalizer([In] ref System.Array dbGainArray, [In] ref System.Array FreqArray);
        [DispId(58)]
        public virtual extern void FFTFilter([In] ref System.Array FFTArray);
        [DispId(59)]
        public virtual extern void FIRFilter([In] ref System.Array FreqArray, [In] ref System.Array dbGainArray, [In] ref System.Array WeightArray, [In] int Quality);
    }

    /// <summary>
    /// Each value is the bitrate in kilobits per second, e.g. BR_128_KBPS is 128, and BR_NONE is 0.
    /// </summary>
    public enum BitrateConstants
    {

        BR_350_KBPS = 350,

        BR_320_KBPS = 320,

        BR_256_KBPS = 256,

        BR_224_KBPS = 224,

        BR_192_KBPS = 192,

        BR_160_KBPS = 160,

        BR_128_KBPS = 128,

        BR_112_KBPS = 112,

        BR_96_KBPS = 96,

        BR_80_KBPS = 80,

        BR_64_KBPS = 64,

        BR_56_KBPS = 56,

        BR_48_KBPS = 48,

        BR_40_KBPS = 40,

        BR_32_KBPS = 32,

        BR_24_KBPS = 24,

        BR_16_KBPS = 16,

        BR_8_KBPS = 8,

        BR_NONE = 0,
    }

    /// <summary>
    /// Each value is the bit count itself, so casting to int gives bits per sample directly, e.g.
    /// BPS_16_BIT yields 16.
    /// </summary>
    public enum BitsPerSampleConstants
    {

        BPS_2_BIT = 2,

        BPS_3_BIT = 3,

        BPS_4_BIT = 4,

        BPS_5_BIT = 5,

        BPS_8_BIT = 8,

        BPS_16_BIT = 16,

        BPS_24_BIT = 24,

        BPS_32_BIT = 32,
    }

    /// <summary>
    /// Values are channel counts, so a cast to int gives 1 for MONO and 2 for STEREO.
    /// </summary>
    public enum ChannelsConstants
    {

        MONO = 1,

        STEREO = 2,
    }

    /// <summary>
    /// NOERRORS is 0 and every other member is negative, running from -10 to -24 with UNEXPECTED
    /// alone at -40.
    /// </summary>
    public enum ErrorConstants
    {

        NOERRORS = 0,

        BUSY = -10,

        MEMORY = -11,

        FORMATFILE = -12,

        FORMATNOTSUPPORT = -13,

        OUTDRIVER = -14,

        INPDRIVER = -15,

        MIXERDRIVER = -16,

        ACMDRIVER = -17,

        FILEACCESS = -18,

        INVALIDOPERATION = -19,

        INVALIDPARAM = -20,

        ASPIDRIVER = -21,

        CONTROLNOTINSTALLED = -22,

        INDEXOUTOFRANGE = -23,

        STREAM = -24,

        UNEXPECTED = -40,
    }

    /// <summary>
    /// Members are matched by number, not by declaration order: WMA is 11 and MP2 is 12 although
    /// MP2 is listed first. DEFAULT (0) is what Open and Save pass when no format is given.
    /// </summary>
    public enum FormatTypeConstants
    {

        DEFAULT = 0,

        WAV = 1,

        MP3 = 2,

        VOX = 3,

        RAW = 4,

        G726 = 5,

        OGG = 6,

        G721 = 7,

        G723 = 8,

        AVI = 9,

        MPC = 10,

        MP2 = 12,

        WMA = 11,

        G729 = 13,
    }

    /// <summary>
    /// Values are sample rates in hertz while the names round down to whole kilohertz, so FQ_44_KHZ
    /// is 44100, FQ_22_KHZ is 22050 and FQ_11_KHZ is 11025.
    /// </summary>
    public enum FrequencyConstants
    {

        FQ_96_KHZ = 96000,

        FQ_88_KHZ = 88200,

        FQ_48_KHZ = 48000,

        FQ_44_KHZ = 44100,

        FQ_32_KHZ = 32000,

        FQ_24_KHZ = 24000,

        FQ_22_KHZ = 22050,

        FQ_16_KHZ = 16000,

        FQ_12_KHZ = 12000,

        FQ_11_KHZ = 11025,

        FQ_8_KHZ = 8000,

        FQ_6_KHZ = 6000,
    }

    [Guid("43A74675-1E82-4D9E-9685-283898543C45")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public partial interface IAudioEditor2
    {

        /// <summary>
        /// With no InterfaceType attribute a ComImport interface is treated as dual, so besides the
        /// DispIds the declaration order fixes each method's vtable slot; inserting or reordering
        /// methods would shift early-bound calls onto the wrong entry. File names cross as BSTRs.
        /// </summary>
        [DispId(1)]
        void Open([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] FormatTypeConstants FormatType = FormatTypeConstants.DEFAULT);


        [DispId(2)]
        void New([In] FrequencyConstants Frequency, [In] ChannelsConstants nChannels);


        [DispId(3)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool Selected, [In] FormatTypeConstants FormatType = FormatTypeConstants.DEFAULT);


        [DispId(4)]
        void Close();


        [DispId(10)]
        void Play([In] PlayTypeConstants PlayType = PlayTypeConstants.NORMALPLAY);


        [DispId(11)]
        void Record([In] RecordTypeConstants RecordType = RecordTypeConstants.RECORD_MIX);


        [DispId(12)]
        void Stop();


        [DispId(13)]
        void Pause();


        [DispId(14)]
        void Continue();


        [DispId(15)]
        System.Array GetAudioArray([In] int nSamples);


        [DispId(16)]
        void PutAudioArray(ref System.Array Array);


        [DispId(20)]
        void ZoomIn();


        [DispId(21)]
        void ZoomOut();


        [DispId(22)]
        void ZoomFull();


        [DispId(23)]
        void Zoom([In] int Start, [In] int End);


        [DispId(24)]
        void Refresh();


        /// <summary>
        /// Procent is 100 when omitted.
        /// </summary>
        [DispId(25)]
        void ZoomVertical([In] int Procent = 100);


        [DispId(26)]
        void SaveWaveImage([In, MarshalAs(UnmanagedType.BStr)] string fileBMP);


        [DispId(30)]
        void Undo();


        [DispId(31)]
        void Redo();


        [DispId(40)]
        void Copy();


        [DispId(41)]
        void Cut();


        [DispId(42)]
        void Paste();


        [DispId(43)]
        void PasteFromFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);


        [DispId(44)]
        void Mix([In] float AmplifySelect, [In] float AmplifyPaste);


        [DispId(45)]
        void MixFromFile([In] float AmplifySelect, [In, MarshalAs(UnmanagedType.BStr)] string fileNamePaste, [In] float AmplifyPaste);


        [DispId(46)]
        void PasteFromClipboard();


        [DispId(47)]
        void CopyToClipboard();


        [DispId(48)]
        void DeleteSelect();


        /// <summary>
        /// Omitting both arguments passes FQ_44_KHZ (44100) and STEREO (2).
        /// </summary>
        [DispId(110)]
        void ConvertSampleType([In] FrequencyConstants Frequency = FrequencyConstants.FQ_44_KHZ, [In] ChannelsConstants Channels = ChannelsConstants.STEREO);


        [DispId(130)]
        void BeginOperations();


        [DispId(131)]
        void EndOperations();


        [DispId(500)]
        void Register([In, MarshalAs(UnmanagedType.BStr)] string bstrUser, [In, MarshalAs(UnmanagedType.BStr)] string bstrPassword);
    }

    [Guid("EADDF1EF-3D78-420F-A599-26D1D218529B")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface IAudioEditor2DeviceLine
    {


        /// <summary>
        /// The getter and setter share DispId 8, so they form one indexed dispatch member, read
        /// through get_AdvancedValue and written through set_AdvancedValue; index is a 16-bit short
        /// and the value crosses as a VARIANT because of UnmanagedType.Struct.
        /// </summary>
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_AdvancedValue([In] short index);


        /// <summary>
        /// pVal is converted to a VARIANT, so a boxed int, for example, arrives as VT_I4.
        /// </summary>
        [DispId(8)]
        void set_AdvancedValue([In] short index, [In, MarshalAs(UnmanagedType.Struct)] object pVal);
    }
}
