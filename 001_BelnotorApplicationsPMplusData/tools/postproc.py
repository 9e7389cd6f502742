#!/usr/bin/env python3
# Post-processes the typed DataSet classes that Mono's `xsd <name>.xsd /dataset` writes, so they
# match what the callers use (as Visual Studio's generator would write them): partial classes,
# tables based on TypedTableBase<Row>, public column properties. For PMplusDefDs it leaves out
# the OptionenDataTable members that PMplusDefDs.Designer.cs (the first commit's fragment) holds.
# Usage: postproc.py <generated.cs> <out.cs> [fragment.cs]
import re, sys

src = open(sys.argv[1]).read()
frag = open(sys.argv[3]).read() if len(sys.argv) > 3 else None

def block_end(s, i):
    """index after the {...} block whose '{' is the first one at/after i"""
    j = s.index('{', i); d = 0
    while True:
        c = s[j]
        if c == '{': d += 1
        elif c == '}':
            d -= 1
            if d == 0: return j + 1
        j += 1

s = src
s = re.sub(r'public class (\w+) : System\.Data\.DataTable, System\.Collections\.IEnumerable \{',
           lambda m: 'public partial class %s : global::System.Data.TypedTableBase<%sRow> {' % (m.group(1), m.group(1)[:-len('DataTable')]), s)
s = re.sub(r'public class ', 'public partial class ', s)
# TypedTableBase has no (string) constructor: set the table name in the body
s = re.sub(r' : \s*base\(("\w+")\) \{', r' {\n                this.TableName = \1;', s)
s = re.sub(r' : \s*base\(table\.TableName\) \{', r' {\n                this.TableName = table.TableName;', s)
s = re.sub(r'\n\s*public System\.Collections\.IEnumerator GetEnumerator\(\) \{\s*return this\.Rows\.GetEnumerator\(\);\s*\}\n', '\n', s)
s = s.replace('internal System.Data.DataColumn ', 'public System.Data.DataColumn ')

if frag:
    # members of a table class defined in the fragment are dropped from the generated part
    for cm in re.finditer(r'public partial class (\w+DataTable) : [^{]*\{', frag):
        tname = cm.group(1)
        fbody = frag[cm.end():block_end(frag, cm.end() - 1)]
        sigs = set()
        for mm in re.finditer(r'\n\s*(?:public|protected|internal|private)[^\n(=;]*?\b(\w+)\(([^)]*)\)\s*\{', fbody):
            sigs.add((mm.group(1), len([a for a in mm.group(2).split(',') if a.strip()])))
        m = re.search(r'((?:\s*\[[^\n]*\]\n)*)(\s*)public partial class %s : [^{]*\{' % tname, s)
        start, bstart = m.start(), m.end()
        end = block_end(s, bstart - 1)
        body = s[bstart:end]
        out, pos = [], 0
        for mm in re.finditer(r'\n\s*(?:public|protected|internal|private)[^\n(=;]*?\b(\w+)\(([^)]*)\)\s*(?::\s*\n?\s*base\([^)]*\)\s*)?\{', body):
            if mm.start() < pos: continue
            key = (mm.group(1), len([a for a in mm.group(2).split(',') if a.strip()]))
            if key in sigs:
                out.append(body[pos:mm.start()]); pos = block_end(body, mm.start())
        out.append(body[pos:])
        # the fragment carries the class attributes and the base class
        s = s[:start] + m.group(2) + 'public partial class %s {' % tname + ''.join(out) + s[end:]
    # the fragment carries the attributes of the DataSet class too
    m = re.search(r'((?:\s*\[[^\n]*\]\n)+)(\s*)public partial class (\w+) : System\.Data\.DataSet \{', s)
    s = s[:m.start()] + '\n' + m.group(2) + 'public partial class %s : System.Data.DataSet {' % m.group(3) + s[m.end():]
s = re.sub(r'(?<![\w.:"])System\.', 'global::System.', s)  # a table named System hides the namespace
open(sys.argv[2], 'w').write(s)
