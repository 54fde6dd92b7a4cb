/*
 * Declares the named integer constants the library uses for brushes, pens, colour and file
 * formats, printing, scanning, selection, text and flood fills. Each enum carries a fixed
 * GuidAttribute, so COM sees the same type identity across builds. Most members take implicit
 * values counting up from zero.
 */
namespace csXImage
{
    /// <summary>
    /// The GUIDs are fixed literals, so editing one changes the identity COM sees for that type.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("62E57FCD-1CCD-11D7-8344-00C1261173F0")]
    public enum TxBrushStyle
    {
        /// <summary>
        /// Without explicit values the members number from zero in declaration order, so bsSolid is
        /// 0 and bsDiagCross is 7; inserting or reordering members shifts every later value.
        /// </summary>
        bsSolid,
        
        bsClear,
        
        bsHorizontal,
        
        bsVertical,
        
        bsFDiagonal,
        
        bsBDiagonal,
        
        bsCross,
        
        bsDiagCross,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("62E57FC9-1CCD-11D7-8344-00C1261173F0")]
    public enum TxColorFormat
    {
        cf24bit,
        
        cf256Color,
        
        cf256Grayscale,
        
        cf16Color,
        
        cf16Grayscale,
        
        cfMono,
        
        cfMonoBW,
        
        /// <summary>
        /// cfNone is the last member and takes 7, unlike the -1 used by ptUnknown and unUnknown.
        /// </summary>
        cfNone,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("7AD329A0-DAD4-11D7-8697-00C1261173F0")]
    public enum TxCompression
    {
        cmNone,
        
        cmPackBits,
        
        cmGroup4,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("62E57FC7-1CCD-11D7-8344-00C1261173F0")]
    public enum TxFlipMode
    {
        fmHoriz,
        
        fmVert,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("A4926500-20A1-11D7-8344-00C1261173F0")]
    public enum TxFloodFillStyle
    {
        /// <summary>
        /// fsBorder is listed first but set to 1, while fsSurface is 0 and so is the enum's default
        /// value.
        /// </summary>
        fsBorder = 1,
        
        fsSurface = 0,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("62E57FC8-1CCD-11D7-8344-00C1261173F0")]
    public enum TxGraphicsFormat
    {
        gfBMP,
        
        gfGIF,
        
        /// <summary>
        /// Implicit members continue from the previous explicit value, not from their position:
        /// gfBMP 0, gfGIF 1, gfPCX 3, gfPNG 4, gfJPG 2, gfWBMP 5, gfPSD 6, gfTIF 7, so each value
        /// from 0 to 7 is used exactly once.
        /// </summary>
        gfPCX = 3,
        
        gfPNG,
        
        gfJPG = 2,
        
        gfWBMP = 5,
        
        gfPSD,
        
        gfTIF,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("62E57FCE-1CCD-11D7-8344-00C1261173F0")]
    public enum TxHelpType
    {
        htKeyword,
        
        htContext,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("62E57FCB-1CCD-11D7-8344-00C1261173F0")]
    public enum TxPenMode
    {
        /// <summary>
        /// The sixteen pen modes take the values 0 to 15 in declaration order.
        /// </summary>
        pmBlack,
        
        pmWhite,
        
        pmNop,
        
        pmNot,
        
        pmCopy,
        
        pmNotCopy,
        
        pmMergePenNot,
        
        pmMaskPenNot,
        
        pmMergeNotPen,
        
        pmMaskNotPen,
        
        pmMerge,
        
        pmNotMerge,
        
        pmMask,
        
        pmNotMask,
        
        pmXor,
        
        pmNotXor,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("62E57FCC-1CCD-11D7-8344-00C1261173F0")]
    public enum TxPenStyle
    {
        psSolid,
        
        psDash,
        
        psDot,
        
        psDashDot,
        
        psDashDotDot,
        
        psClear,
        
        psInsideFrame,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("0B5039A9-9704-11D8-8671-00C1261173F0")]
    public enum TxPixelType
    {
        ptBW,
        
        ptGray,
        
        ptRGB,
        
        /// <summary>
        /// ptUnknown is -1, so a zero-initialised TxPixelType reads as ptBW rather than as unknown.
        /// </summary>
        ptUnknown = -1,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("069201A1-73F6-11D7-8344-00C1261173F0")]
    public enum TxPrintUnits
    {
        pucm,
        
        puInch,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("069201A0-73F6-11D7-8344-00C1261173F0")]
    public enum TxPrinterOrientation
    {
        poPortrait,
        
        poLandscape,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("D7D6DF41-394C-11D7-8344-00C1261173F0")]
    public enum TxSelectionType
    {
        seNone,
        
        seRectangle,
        
        seEllipse,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("2E0C1B42-2354-11D8-8670-00C1261173F0")]
    public enum TxTextJustify
    {
        tjLeft,
        
        tjCenter,
        
        tjRight,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("0B5039A4-9704-11D8-8671-00C1261173F0")]
    public enum TxTwainUnits
    {
        unInches,
        
        unCentimeters,
        
        unPicas,
        
        unPoints,
        
        unTwips,
        
        unPixels,
        
        /// <summary>
        /// unUnknown is -1, outside the 0 to 5 run of the named units, and default(TxTwainUnits) is
        /// unInches.
        /// </summary>
        unUnknown = -1,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("62E57FCA-1CCD-11D7-8344-00C1261173F0")]
    public enum TxWMStyle
    {
        /// <summary>
        /// Values are explicit, so wmCentre, though listed third, is 0 and the default, with
        /// wmSingle 1, wmTile 2 and wmWrap 3.
        /// </summary>
        wmSingle = 1,
        
        wmTile = 2,
        
        wmCentre = 0,
        
        wmWrap = 3,
    }
}
