// Stands in for ComponentOne C1.C1Preview (not served): the style of a render object, table cell, row or
// column. Font, colours and alignment are inherited from the container when not set (the ambient
// properties); padding, spacing and grid lines belong to the object itself. Own code written from the callers.
using System;
using System.Drawing;

namespace C1.C1Preview
{
    /// <summary>Four distances (padding inside an object, spacing around it). Unset sides are Unit.Empty.</summary>
    public class Offsets
    {
        public Unit Top { get; set; }
        public Unit Bottom { get; set; }
        public Unit Left { get; set; }
        public Unit Right { get; set; }

        public Unit All
        {
            set { Top = value; Bottom = value; Left = value; Right = value; }
        }
    }

    /// <summary>The four border lines of an object or cell.</summary>
    public class BorderLines
    {
        public LineDef Top { get; set; }
        public LineDef Bottom { get; set; }
        public LineDef Left { get; set; }
        public LineDef Right { get; set; }

        public LineDef All
        {
            set { Top = value; Bottom = value; Left = value; Right = value; }
        }

        internal bool Any => Top != null || Bottom != null || Left != null || Right != null;
    }

    public class Style
    {
        internal const string DefaultFontName = "Arial";
        internal const float DefaultFontSize = 10f;

        private Font _font;
        private bool? _fontBold;
        private bool? _fontItalic;
        private float? _fontSize;
        private string _fontName;

        /// <summary>The style whose ambient values this one inherits (container, cell, row, column, table).</summary>
        internal Func<Style> Parent;

        internal Color? TextColorValue;
        internal Color? BackColorValue;
        internal AlignHorzEnum? TextAlignHorzValue;
        internal AlignVertEnum? TextAlignVertValue;

        public Offsets Padding { get; } = new Offsets();
        public Offsets Spacing { get; } = new Offsets();
        public BorderLines GridLines { get; } = new BorderLines();
        public BorderLines Borders { get; } = new BorderLines();
        public ImageAlign ImageAlign { get; set; } = new ImageAlign();

        public Font Font
        {
            get => ResolveFont();
            set { _font = value; _fontBold = null; _fontItalic = null; _fontSize = null; _fontName = null; }
        }

        public string FontName
        {
            get => ResolveFont().Name;
            set => _fontName = value;
        }

        public bool FontBold
        {
            get => ResolveFont().Bold;
            set => _fontBold = value;
        }

        public bool FontItalic
        {
            get => ResolveFont().Italic;
            set => _fontItalic = value;
        }

        public float FontSize
        {
            get => ResolveFont().SizeInPoints;
            set => _fontSize = value;
        }

        public Color TextColor
        {
            get => TextColorValue ?? Parent?.Invoke()?.TextColor ?? Color.Black;
            set => TextColorValue = value;
        }

        public Color BackColor
        {
            get => BackColorValue ?? Color.Empty;
            set => BackColorValue = value;
        }

        public AlignHorzEnum TextAlignHorz
        {
            get => TextAlignHorzValue ?? Parent?.Invoke()?.TextAlignHorz ?? AlignHorzEnum.Left;
            set => TextAlignHorzValue = value;
        }

        public AlignVertEnum TextAlignVert
        {
            get => TextAlignVertValue ?? Parent?.Invoke()?.TextAlignVert ?? AlignVertEnum.Top;
            set => TextAlignVertValue = value;
        }

        /// <summary>A style holding the first set ambient value of the given styles, inheriting the rest from parent.</summary>
        internal static Style Merge(Style parent, params Style[] styles)
        {
            var m = new Style { Parent = () => parent };
            foreach (var s in styles)
            {
                if (s == null) continue;
                if (m._font == null && s.HasOwnFont) m._font = s.ResolveFont();
                if (!m.TextColorValue.HasValue) m.TextColorValue = s.TextColorValue;
                if (!m.TextAlignHorzValue.HasValue) m.TextAlignHorzValue = s.TextAlignHorzValue;
                if (!m.TextAlignVertValue.HasValue) m.TextAlignVertValue = s.TextAlignVertValue;
            }
            return m;
        }

        internal bool HasOwnFont => _font != null || _fontBold.HasValue || _fontItalic.HasValue || _fontSize.HasValue || _fontName != null;

        /// <summary>The font this style gives: its own font or the inherited one, with its own name, size and weight applied.</summary>
        internal Font ResolveFont()
        {
            Font baseFont = _font ?? Parent?.Invoke()?.ResolveFont();
            string name = _fontName ?? baseFont?.Name ?? DefaultFontName;
            float size = _fontSize ?? baseFont?.SizeInPoints ?? DefaultFontSize;
            FontStyle style = baseFont?.Style ?? FontStyle.Regular;
            if (_fontBold.HasValue) style = _fontBold.Value ? style | FontStyle.Bold : style & ~FontStyle.Bold;
            if (_fontItalic.HasValue) style = _fontItalic.Value ? style | FontStyle.Italic : style & ~FontStyle.Italic;
            if (baseFont != null && baseFont.Name == name && Math.Abs(baseFont.SizeInPoints - size) < 0.001 && baseFont.Style == style)
                return baseFont;
            return new Font(name, size, style, GraphicsUnit.Point);
        }
    }
}
