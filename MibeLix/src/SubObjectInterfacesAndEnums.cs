/*
 * Declares the .NET side of a COM audio editor's helper objects, along with the enums their calls
 * take. The interfaces cover choosing an output file format, configuring the LAME encoder,
 * inserting markers, converting positions, setting a scale font, reading genre names and applying
 * audio transforms. Each interface is bound by its Guid and marked dispatchable and dual. Callers
 * can therefore reach members through IDispatch by DispId, or through the vtable, whose slot order
 * follows the member declaration order. Optional parameter defaults are compiled into each calling
 * site, so changing a default here affects only code rebuilt against it.
 */
namespace MibeLix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Each SetFormat method takes its settings as enum arguments, and the defaults differ by
    /// codec. For example, SetFormatPCM defaults to FQ_8_KHZ, mono and 16-bit, while SetFormatRAW
    /// defaults to FQ_44_KHZ, stereo and 16-bit PCM. Neither members nor DispIds may be reordered
    /// or renumbered, because either change breaks binding to the existing COM object.
    /// </summary>
    [ComImport, Guid("CBEFB454-CA76-4A1E-B022-7A343EDDE094"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IAudioEditor2FileFormat
    {
        [DispId(1)]
        bool SetFormatFromMenu();
        [DispId(2)]
        void SetFormatLikeSample([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(3)]
        void SetFormatPCM([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ, [In] ChannelsConstants nChannels = ChannelsConstants.MONO, [In] BitsPerSampleConstants BitsPerSample = BitsPerSampleConstants.BPS_16_BIT);
        /// <summary>
        /// RAW is the only setter here that also takes a compression kind, drawn from
        /// RawTypeCompressConstants, with PCM (1) as its default.
        /// </summary>
        [DispId(4)]
        void SetFormatRAW([In] RawTypeCompressConstants TypeCompress = RawTypeCompressConstants.PCM, [In] FrequencyConstants Frequency = FrequencyConstants.FQ_44_KHZ, [In] ChannelsConstants nChannels = ChannelsConstants.STEREO, [In] BitsPerSampleConstants BitsPerSample = BitsPerSampleConstants.BPS_16_BIT);
        [DispId(5)]
        void SetFormatALAW([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ, [In] ChannelsConstants nChannels = ChannelsConstants.MONO);
        [DispId(6)]
        void SetFormatULAW([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ, [In] ChannelsConstants nChannels = ChannelsConstants.MONO);
        [DispId(7)]
        void SetFormatADPCM([In] FrequencyConstants Frequency = FrequencyConstants.FQ_44_KHZ, [In] ChannelsConstants nChannels = ChannelsConstants.STEREO);
        [DispId(8)]
        void SetFormatGSM([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ);
        [DispId(9)]
        void SetFormatVOX([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ);
        [DispId(10)]
        void SetFormatDSP();
        [DispId(11)]
        void SetFormatMP2([In] FrequencyConstants Frequency = FrequencyConstants.FQ_44_KHZ, [In] BitrateConstants Bitrate = BitrateConstants.BR_128_KBPS, [In] ChannelsConstants nChannels = ChannelsConstants.STEREO);
        [DispId(12)]
        void SetFormatMP3([In] FrequencyConstants Frequency = FrequencyConstants.FQ_44_KHZ, [In] BitrateConstants Bitrate = BitrateConstants.BR_128_KBPS, [In] ChannelsConstants nChannels = ChannelsConstants.STEREO);
        /// <summary>
        /// Unlike the other setters, this one takes an encoder object marshalled as a COM interface
        /// pointer instead of enum values, so the encoder settings travel in that object rather
        /// than as arguments.
        /// </summary>
        [DispId(13)]
        void SetFormatMP3Ex([In, MarshalAs(UnmanagedType.Interface)] AudioEditor2LameEnc LameFormat);
        /// <summary>
        /// All six arguments are optional: Min and Max bitrate default to BR_NONE, and Quality, a
        /// short rather than an enum, defaults to -1.
        /// </summary>
        [DispId(14)]
        void SetFormatOggVorbis([In] FrequencyConstants Frequency = FrequencyConstants.FQ_44_KHZ, [In] ChannelsConstants nChannels = ChannelsConstants.STEREO, [In] BitrateConstants NominalBitrate = BitrateConstants.BR_128_KBPS, [In] BitrateConstants MinBitrate = BitrateConstants.BR_NONE, [In] BitrateConstants MaxBitrate = BitrateConstants.BR_NONE, [In] short Quality = -1);
        /// <summary>
        /// The profile is a plain int rather than an enum, so any value compiles, and the default
        /// 28 is inserted at the call site when the argument is omitted.
        /// </summary>
        [DispId(15)]
        void SetFormatWMA([In] int Profile = 28);
        [DispId(16)]
        void SetFormatG721([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ);
        [DispId(17)]
        void SetFormatG723([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ, [In] BitsPerSampleConstants BitsPerSample = BitsPerSampleConstants.BPS_3_BIT);
        [DispId(18)]
        void SetFormatG726([In] FrequencyConstants Frequency = FrequencyConstants.FQ_8_KHZ, [In] BitsPerSampleConstants BitsPerSample = BitsPerSampleConstants.BPS_4_BIT);
        /// <summary>
        /// All three arguments are required here, and their order matches SetFormatMP2 and
        /// SetFormatMP3, so the same three values can be passed to either.
        /// </summary>
        [DispId(30)]
        bool IsFormatMpegAvailable([In] FrequencyConstants Frequency, [In] BitrateConstants Bitrate, [In] ChannelsConstants Channels);
        /// <summary>
        /// Takes the same leading arguments as SetFormatOggVorbis but has no Quality parameter, and
        /// NominalBitrate has no default here.
        /// </summary>
        [DispId(31)]
        bool IsFormatOggVorbisAvailable([In] FrequencyConstants Frequency, [In] ChannelsConstants nChannels, [In] BitrateConstants NominalBitrate, [In] BitrateConstants MinBitrate = BitrateConstants.BR_NONE, [In] BitrateConstants MaxBitrate = BitrateConstants.BR_NONE);
    }

    [ComImport, Guid("E7EA999E-EA4C-405A-B7FD-CF8ADEEF548B"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public partial interface IAudioEditor2FileInfo
    {
        /// <summary>
        /// The genre arrives as a short, and the name comes back as a BSTR converted to a .NET
        /// string.
        /// </summary>
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GenreToString([In] short nGenre);
    }

    /// <summary>
    /// Offers three ways to set encoder parameters: a command-line string, or a short preset number
    /// passed to SetParamsFromPreset or SetParamsFromAltPreset, both defaulting to 0.
    /// </summary>
    [ComImport, Guid("FBAE0062-387B-4792-A3AE-9E05A60C0A72"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IAudioEditor2LameEnc
    {
        [DispId(1)]
        void SetParamsFromCommandLine([In, MarshalAs(UnmanagedType.BStr)] string CommandLine);
        [DispId(2)]
        void SetParamsFromPreset([In] short Preset = 0);
        [DispId(3)]
        void SetParamsFromAltPreset([In] short Preset = 0);
    }

    [ComImport, Guid("D7AAA633-952E-41B7-AE05-65856718D030"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IAudioEditor2Markers
    {
        /// <summary>
        /// Only Position, Length and Label are required; the note and text strings and the four
        /// short codes for language, country, dialect and code page are optional, with the codes
        /// defaulting to 0.
        /// </summary>
        [DispId(1)]
        void Insert([In] int Position, [In] int Length, [In, MarshalAs(UnmanagedType.BStr)] string Label, [In, MarshalAs(UnmanagedType.BStr)] string Note = "", [In, MarshalAs(UnmanagedType.BStr)] string Text = "", [In] short Language = 0, [In] short Country = 0, [In] short Dialect = 0, [In] short CodePage = 0);
        [DispId(2)]
        void Delete();
    }

    [ComImport, Guid("327C35B4-BA24-4892-B3C9-17CA13F520B9"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public partial interface IAudioEditor2Position
    {
        /// <summary>
        /// Both conversions take and return int, so no position or duration beyond Int32.MaxValue
        /// can be expressed through them.
        /// </summary>
        [DispId(1)]
        int SecToSamples([In] int Millisec);
        [DispId(2)]
        int SamplesToSec([In] int Samples);
        [DispId(3)]
        void GoToMarker([In] int Num);
    }

    [ComImport, Guid("EDAEAF1B-0D7A-4964-8D88-86B0B1F43F1C"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public partial interface IAudioEditor2Scale
    {
        /// <summary>
        /// Marked SpecialName, so it acts as an accessor of the Font property rather than an
        /// ordinary method, passing the font as a stdole IFontDisp interface pointer.
        /// </summary>
        [SpecialName, DispId(1)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);
    }

    /// <summary>
    /// Unlike the other interfaces, this one is also marked FNonExtensible, so late-bound callers
    /// cannot add members at run time. DispIds are not contiguous (1 to 19 with 9 unused, 30 to 34
    /// and 50 to 59). Late-bound calls find a member by that number and early-bound calls by its
    /// position, so both must stay as declared.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible), Guid("8842ED11-F270-48EF-BE67-A5229A479E55")]
    public interface IAudioEditor2Transform
    {
        [DispId(1)]
        void Resample([In] float Rate);
        [DispId(2)]
        void PitchShift([In] float Rate);
        [DispId(3)]
        void TimeStretch([In] float Rate);
        [DispId(4)]
        void AddNoise([In] float dbNoiseLevel, [In] int NoiseType);
        /// <summary>
        /// TrimParam defaults to TRIM_BOTH (2), not to TRIM_LEFT, which is the zero value of
        /// TrimConstants.
        /// </summary>
        [DispId(5)]
        void Trim([In] float dbTrimLevel, [In] float FadeTime, [In] TrimConstants TrimParam = TrimConstants.TRIM_BOTH);
        [DispId(6)]
        void DeleteSilence([In] float dbThreshold, [In] float AttackTime, [In] float ReleaseTime);
        [DispId(7)]
        void InsertSilence([In] int Millisec);
        [DispId(8)]
        void MixStereoChannels([In] float LLAmp, [In] float LRAmp, [In] float RLAmp, [In] float RRAmp);
        [DispId(10)]
        void Silence();
        [DispId(11)]
        void Reverse();
        [DispId(12)]
        void Invert();
        [DispId(13)]
        void Amplify([In] float Amp);
        [DispId(14)]
        void Fade([In] float AmpLeft, [In] float AmpRight);
        [DispId(15)]
        void Normalize([In] float Normalization, [In] bool DCBiasAdjust);
        [DispId(16)]
        void Vibrato([In] float SweepDepth, [In] float SweepFrequency, [In] float SweepPhase);
        /// <summary>
        /// Array arguments are passed by reference as System.Array, so their element type and rank
        /// are not checked at compile time; [In] marks them as inputs only.
        /// </summary>
        [DispId(17)]
        void Envelope([In] ref Array EnvelopeArray);
        [DispId(18)]
        void Compressor([In] float dbThreshold, [In] float CompressionRate, [In] float RMSTime);
        [DispId(19)]
        void Expander([In] float dbThreshold, [In] float ExpansionRate, [In] float RMSTime);
        [DispId(30)]
        void Delay([In] float DelayTime, [In] float MixDepth, [In] float FeedBackGain);
        [DispId(31)]
        void Flanger([In] float DelayRate, [In] float MixDepth, [In] float FeedBackGain, [In] float SweepDepth, [In] float SweepRate, [In] float SweepPhase);
        [DispId(32)]
        void Chorus([In] float DelayRate, [In] float MixDepth, [In] float FeedBackGain, [In] float SweepDepth, [In] float SweepRate, [In] float SweepPhase);
        [DispId(33)]
        void Phaser([In] float DelayTime, [In] float MixDepth, [In] float FeedBackGain);
        [DispId(34)]
        void Reverb([In] float DelayTime, [In] float MixDepth, [In] float FeedBackGain, [In] float ReverbrationGain, [In] float ReverbrationFrequency, [In] int nTapDelay);
        [DispId(50)]
        void LowPassFilter([In] float Frequency, [In] float Steepness);
        [DispId(51)]
        void HighPassFilter([In] float Frequency, [In] float Steepness);
        [DispId(52)]
        void BandPassFilter([In] float Frequency, [In] float Steepness);
        [DispId(53)]
        void NotchFilter([In] float Frequency, [In] float Steepness);
        [DispId(54)]
        void PeakEQFilter([In] float dbGain, [In] float Frequency, [In] float Steepness);
        [DispId(55)]
        void LowShelfFilter([In] float dbGain, [In] float Frequency, [In] float Steepness);
        [DispId(56)]
        void HighShelfFilter([In] float dbGain, [In] float Frequency, [In] float Steepness);
        /// <summary>
        /// Takes gains before frequencies, whereas FIRFilter takes frequencies before gains, and
        /// swapping two same-typed Array arguments still compiles.
        /// </summary>
        [DispId(57)]
        void Equalizer([In] ref Array dbGainArray, [In] ref Array FreqArray);
        [DispId(58)]
        void FFTFilter([In] ref Array FFTArray);
        /// <summary>
        /// Takes three arrays plus an int quality, in the order frequencies, gains, weights.
        /// </summary>
        [DispId(59)]
        void FIRFilter([In] ref Array FreqArray, [In] ref Array dbGainArray, [In] ref Array WeightArray, [In] int Quality);
    }

    /// <summary>
    /// Values are not sequential in declaration order; vbCustom is 99. Match by name, not
    /// position.
    /// </summary>
    public enum MousePointerConstants
    {
        vbArrow = 1,
        vbArrowHourglass = 13,
        vbArrowQuestion = 14,
        vbCrosshair = 2,
        vbCustom = 99,
        vbDefault = 0,
        vbHourglass = 11,
        vbIconPointer = 4,
        vbIbeam = 3,
        vbNoDrop = 12,
        vbSizeAll = 15,
        vbSizeNESW = 6,
        vbSizeNS = 7,
        vbSizeNWSE = 8,
        vbSizePointer = 5,
        vbSizeWE = 9,
        vbUpArrow = 10
    }

    /// <summary>
    /// Declared out of numeric order; VBR_NONE is -1 and VBR_DEFAULT is 0, so an uninitialized
    /// field of this type reads as VBR_DEFAULT.
    /// </summary>
    public enum Mp3LameMethodConstants
    {
        VBR_ABR = 4,
        VBR_DEFAULT = 0,
        VBR_MTRH = 3,
        VBR_NEW = 2,
        VBR_NONE = -1,
        VBR_OLD = 1
    }

    /// <summary>
    /// Values start at 1 with no zero member, so default(Mp3LameTypeStereoConstants) is 0, which
    /// matches no named value.
    /// </summary>
    public enum Mp3LameTypeStereoConstants
    {
        DUALCHANNEL = 4,
        FORCEDJOINTSTEREO = 3,
        JOINTSTEREO = 2,
        SIMPLY = 1
    }

    /// <summary>
    /// Values run 1 to 3 with no zero member; by value the order is NORMALPLAY, PLAYTOEND,
    /// PLAYLOOPED.
    /// </summary>
    public enum PlayTypeConstants
    {
        NORMALPLAY = 1,
        PLAYLOOPED = 3,
        PLAYTOEND = 2
    }

    /// <summary>
    /// Members are listed alphabetically, but by value the order is PCM 1, ALAW 2, ULAW 3, GSM 4,
    /// IMA_ADPCM 5, MS_ADPCM 6, and no member is 0.
    /// </summary>
    public enum RawTypeCompressConstants
    {
        ALAW = 2,
        GSM = 4,
        IMA_ADPCM = 5,
        MS_ADPCM = 6,
        PCM = 1,
        ULAW = 3
    }

    /// <summary>
    /// Only 1 and 2 are defined, so a zero-initialized value names no member.
    /// </summary>
    public enum RecordTypeConstants
    {
        RECORD_CLEAR = 1,
        RECORD_MIX = 2
    }

    /// <summary>
    /// By value the order is left 0, right 1, both 2, unlike the declaration order, so a
    /// default-initialized value is TRIM_LEFT.
    /// </summary>
    public enum TrimConstants
    {
        TRIM_BOTH = 2,
        TRIM_LEFT = 0,
        TRIM_RIGHT = 1
    }

    /// <summary>
    /// WAVEFORM is 0, so it is what a default-initialized TypeViewConstants value holds.
    /// </summary>
    public enum TypeViewConstants
    {
        EXPANDED = 2,
        SPECTRAL = 1,
        WAVEFORM = 0
    }
}
