# Writes the print classes' template PDFs (LanviLorForms2020/src/Templates/<RESOURCE_NAME>.pdf):
# one Letter page holding, for each of the class's FORMS_PER_PAGE slots, a labelled text field
# "<Property>#<slot>" for every field its data class's ToFieldData gives. A class with no slots
# (a backer) gets a page with its title alone.
# Input: the lines tools/dump_fields.cs prints from the built library:
# "class<TAB>RESOURCE_NAME<TAB>FORMS_PER_PAGE<TAB>interface<TAB>field,field,...". Usage: python3 make_templates.py fields.tsv
import os, sys

OUT = os.path.join(os.path.dirname(__file__), "..", "src", "Templates")

def esc(s):
    return s.replace("\\", "\\\\").replace("(", "\\(").replace(")", "\\)")

def template(title, slots, names):
    objs, widgets, text = [], [], ["BT /Helv 9 Tf 36 770 Td (%s) Tj ET" % esc(title)]
    cols = 3
    rows = (len(names) + cols - 1) // cols
    slot_h = (792 - 50) / max(slots, 1)
    for slot in range(1, slots + 1):
        top = 760 - (slot - 1) * slot_h
        text.append("BT /Helv 6 Tf 36 %.1f Td (Form %d) Tj ET" % (top - 6, slot))
        row_h = min(22.0, (slot_h - 14) / max(rows, 1))
        for i, name in enumerate(names):
            x = 36 + (i % cols) * 182
            y = top - 10 - (i // cols + 1) * row_h
            text.append("BT /Helv %.1f Tf %.1f %.1f Td (%s) Tj ET" % (min(4.5, row_h * 0.3), x, y + row_h * 0.62, esc(name[:-1])))
            widgets.append((name + str(slot), [x, y, x + 176, y + row_h * 0.6]))
    content = "\n".join(text).encode("latin-1")
    n_fixed = 6
    field_refs = " ".join("%d 0 R" % (n_fixed + 1 + i) for i in range(len(widgets)))
    objs.append("<< /Type /Catalog /Pages 2 0 R /AcroForm 4 0 R >>")
    objs.append("<< /Type /Pages /Kids [3 0 R] /Count 1 >>")
    objs.append("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Contents 5 0 R "
                "/Resources << /Font << /Helv 6 0 R >> >> /Annots [%s] >>" % field_refs)
    objs.append("<< /Fields [%s] /DR << /Font << /Helv 6 0 R >> >> /DA (/Helv 0 Tf 0 g) >>" % field_refs)
    objs.append(None)  # the content stream
    objs.append("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
    for name, r in widgets:
        objs.append("<< /Type /Annot /Subtype /Widget /FT /Tx /T (%s) /F 4 /P 3 0 R /Rect [%.1f %.1f %.1f %.1f] "
                    "/DA (/Helv 0 Tf 0 g) /MK << /BC [0.6 0.6 0.6] >> >>" % (esc(name), *r))
    out, offsets = bytearray(b"%PDF-1.4\n"), []
    for i, o in enumerate(objs, 1):
        offsets.append(len(out))
        if o is None:
            out += b"%d 0 obj\n<< /Length %d >>\nstream\n" % (i, len(content)) + content + b"\nendstream\nendobj\n"
        else:
            out += ("%d 0 obj\n%s\nendobj\n" % (i, o)).encode("latin-1")
    xref = len(out)
    out += b"xref\n0 %d\n0000000000 65535 f \n" % (len(objs) + 1)
    out += b"".join(b"%010d 00000 n \n" % off for off in offsets)
    out += b"trailer\n<< /Size %d /Root 1 0 R >>\nstartxref\n%d\n%%%%EOF\n" % (len(objs) + 1, xref)
    return bytes(out)

for line in open(sys.argv[1]):
    parts = line.rstrip("\n").split("\t")
    if len(parts) != 5:
        continue
    cls, resource, slots, _, fields = parts
    names = [f for f in fields.split(",") if f]
    with open(os.path.join(OUT, resource + ".pdf"), "wb") as f:
        f.write(template(cls, int(slots), names))
