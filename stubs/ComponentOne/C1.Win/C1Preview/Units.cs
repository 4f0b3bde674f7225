// Stands in for ComponentOne C1.C1Preview (not served): units, line definitions and the enums the print
// documents of NORROVIO (002) and Nova.UI (001) use. Own code written from the callers.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace C1.C1Preview
{
    public enum UnitTypeEnum { Auto, Document, Mm, Cm, Inch, Point, Pixel, Relative }

    public enum DimensionEnum { UserCm, UserMm, UserInch, UserPoint }

    public enum AlignHorzEnum { Near, Left = Near, Center, Far, Right = Far, Justify }

    public enum AlignVertEnum { Top, Center, Bottom }

    public enum ImageAlignHorzEnum { Left, Center, Right }

    public enum ImageAlignVertEnum { Top, Center, Bottom }

    public enum BreakEnum { None, Page, Column, Line }

    public enum SplitBehaviorEnum { Never, SplitIfNeeded, SplitIfLarge, MoveContent }

    public enum TextPositionEnum { Normal, Subscript, Sub = Subscript, Superscript, Super = Superscript }

    public enum TableSizingModeEnum { Fixed, Auto }

    public enum StretchTableEnum { None, LastVectorOnPage, AllVectors }

    /// <summary>A length. Plain numbers are in the document's DefaultUnit; Empty means "not set".</summary>
    public struct Unit : IEquatable<Unit>
    {
        private readonly bool _set;
        public double Value { get; }
        public UnitTypeEnum UnitType { get; }

        public Unit(double value) : this(value, UnitTypeEnum.Document) { }

        public Unit(double value, UnitTypeEnum unitType)
        {
            _set = true;
            Value = value;
            UnitType = unitType;
        }

        public Unit(double value, DimensionEnum dimension)
            : this(dimension == DimensionEnum.UserCm ? value * 10 : dimension == DimensionEnum.UserInch ? value * 25.4 : dimension == DimensionEnum.UserPoint ? value * 25.4 / 72 : value, UnitTypeEnum.Mm) { }

        public static readonly Unit Empty = default(Unit);
        public static readonly Unit Auto = new Unit(0, UnitTypeEnum.Auto);

        public bool IsEmpty => !_set;
        public bool IsAuto => _set && UnitType == UnitTypeEnum.Auto;

        public static implicit operator Unit(double value) => new Unit(value);

        public static bool operator ==(Unit a, Unit b) => a.Equals(b);
        public static bool operator !=(Unit a, Unit b) => !a.Equals(b);

        public bool Equals(Unit other) => _set == other._set && Value == other.Value && UnitType == other.UnitType;
        public override bool Equals(object obj) => obj is Unit u && Equals(u);
        public override int GetHashCode() => _set ? Value.GetHashCode() ^ (int)UnitType : 0;
        public override string ToString() => IsEmpty ? "" : IsAuto ? "auto" : Value + " " + UnitType;

        /// <summary>Millimetres; Document units are taken as documentUnit. Auto, Empty and Relative give the fallback.</summary>
        internal double ToMm(UnitTypeEnum documentUnit, double fallback = 0)
        {
            if (!_set) return fallback;
            var type = UnitType == UnitTypeEnum.Document ? documentUnit : UnitType;
            switch (type)
            {
                case UnitTypeEnum.Mm: return Value;
                case UnitTypeEnum.Cm: return Value * 10;
                case UnitTypeEnum.Inch: return Value * 25.4;
                case UnitTypeEnum.Point: return Value * 25.4 / 72;
                case UnitTypeEnum.Pixel: return Value * 25.4 / 96;
                default: return fallback;
            }
        }
    }

    /// <summary>A line: width (document units), colour and dash style.</summary>
    public class LineDef
    {
        public Unit Width { get; set; }
        public Color Color { get; set; }
        public DashStyle DashStyle { get; set; }

        public LineDef() : this(new Unit(0.5, UnitTypeEnum.Point), Color.Black) { }
        public LineDef(Unit width, Color color) : this(width, color, DashStyle.Solid) { }
        public LineDef(Unit width, Color color, DashStyle dashStyle)
        {
            Width = width;
            Color = color;
            DashStyle = dashStyle;
        }

        public static LineDef Default => new LineDef();
        public static LineDef Empty => null;
    }

    /// <summary>Image placement inside an image object's box.</summary>
    public class ImageAlign
    {
        public ImageAlignHorzEnum AlignHorz { get; set; }
        public ImageAlignVertEnum AlignVert { get; set; }
        public bool StretchHorz { get; set; }
        public bool StretchVert { get; set; }
        public bool KeepAspectRatio { get; set; } = true;
        public bool TileHorz { get; set; }
        public bool TileVert { get; set; }

        public ImageAlign() { }

        public ImageAlign(ImageAlignHorzEnum alignHorz, ImageAlignVertEnum alignVert, bool stretchHorz, bool stretchVert, bool keepAspectRatio, bool tileHorz, bool tileVert)
        {
            AlignHorz = alignHorz;
            AlignVert = alignVert;
            StretchHorz = stretchHorz;
            StretchVert = stretchVert;
            KeepAspectRatio = keepAspectRatio;
            TileHorz = tileHorz;
            TileVert = tileVert;
        }
    }
}
