#!/bin/sh
# Regenerates the typed DataSet classes of PMplus.Data from their schemas (src/*.xsd) with Mono's
# xsd tool; the generated .cs files are committed, the build does not run this.
set -e
cd "$(dirname "$0")/../src"
t=$(mktemp -d)
for n in PMplusDefDs PMplusPropertiesDs PMplusControlSettingsDs; do
  xsd $n.xsd /dataset /namespace:Belnotor.Applications.PMplus.Data /outputdir:$t >/dev/null
done
# PMplusDefDs is joined to the first commit's fragment (PMplusDefDs.Designer.cs, OptionenDataTable)
python3 ../tools/postproc.py $t/PMplusDefDs.cs PMplusDefDs.Generated.cs PMplusDefDs.Designer.cs
python3 ../tools/postproc.py $t/PMplusPropertiesDs.cs PMplusPropertiesDs.Designer.cs
python3 ../tools/postproc.py $t/PMplusControlSettingsDs.cs PMplusControlSettingsDs.Designer.cs
rm -r $t
