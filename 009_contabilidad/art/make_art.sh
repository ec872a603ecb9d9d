#!/bin/bash
# Writes the blank placeholder .resx files of 009 (the original art is missing): one per form whose
# Designer pieces read resources, and the two My.Resources files. Uses 007's generator (007_nomina/art).
# Run: bash make_art.sh
set -e
cd "$(dirname "$0")/../src"
gen=../../007_nomina/art/bin/MakeArt.exe
[ -f "$gen" ] || dotnet build ../../007_nomina/art/MakeArt.vbproj -nologo -v q >/dev/null
for f in $(ls *.[Dd]esigner.vb | sed -E 's/(\.[0-9]+)?\.[Dd]esigner\.vb$//' | sort -u); do
  names=$(cat $f.[Dd]esigner.vb $f.[0-9].[Dd]esigner.vb 2>/dev/null | grep -o 'resources.GetObject("[^"]*")' \
          | sed 's/resources.GetObject("\(.*\)")/\1/' | sort -u)
  [ -z "$names" ] && continue
  [ "$f" = frmInicioSesion2 ] && continue   # the login's art is 007's (linked in the .vbproj)
  args=()
  for n in $names; do
    if [ "$n" = '$this.Icon' ]; then args+=("$n=icon"); else args+=("$n=bitmap"); fi
  done
  mono "$gen" "$PWD/$f.resx" "${args[@]}"
done
for r in My/Resources/Resources.Designer.vb My/Resources/Recursos.vb; do
  mapfile -t names < <(grep -o 'GetObject("[^"]*"' "$r" | sed 's/GetObject("\(.*\)"/\1=bitmap/' | sort -u)
  mono "$gen" "$PWD/${r%%.*}.resx" "${names[@]}"
done
