using System;
using System.Globalization;

namespace LanviLor
{
    /// <summary>
    /// One value for one template field. Names ending in "#" get the slot number appended by the
    /// print classes; Text is what Generate writes into the field.
    /// </summary>
    public abstract class FieldData
    {
        public string Name { get; set; }

        public abstract string Text { get; }

        public FieldData Clone()
        {
            return (FieldData)MemberwiseClone();
        }
    }

    public class FieldDataString : FieldData
    {
        public string Value { get; set; }
        public override string Text => Value ?? "";
    }

    public class FieldDataDecimal : FieldData
    {
        public decimal? Value { get; set; }
        public override string Text => Value?.ToString("#,##0.00", CultureInfo.InvariantCulture) ?? "";
    }

    public class FieldDataInt : FieldData
    {
        public int? Value { get; set; }
        public override string Text => Value?.ToString(CultureInfo.InvariantCulture) ?? "";
    }

    public class FieldDataBool : FieldData
    {
        public bool? Value { get; set; }
        public override string Text => Value == true ? "X" : "";
    }

    public class FieldDataDate : FieldData
    {
        public DateTime? Value { get; set; }
        public override string Text => Value?.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) ?? "";
    }
}
