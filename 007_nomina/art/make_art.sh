#!/bin/bash
# Writes the blank placeholder .resx files of 007 (the original art is missing): one per form
# whose Designer reads resources, and the two My.Resources files. Run: bash make_art.sh
set -e
cd "$(dirname "$0")/../src"
dotnet build ../art/MakeArt.vbproj -nologo -v q >/dev/null
gen=../art/bin/MakeArt.exe
for d in *.Designer.vb *.designer.vb; do
  f=${d%.*.vb}
  names=$(grep -o 'resources.GetObject("[^"]*")' "$d" | sed 's/resources.GetObject("\(.*\)")/\1/' | sort -u)
  [ -z "$names" ] && continue
  args=()
  for n in $names; do
    if [ "$n" = '$this.Icon' ]; then args+=("$n=icon")
    elif [[ $n == *.ImageStream ]]; then
      c=${n%.ImageStream}
      args+=("$n=imagelist:$(grep -c "Me\.$c\.Images\.SetKeyName(" "$d")")
    else args+=("$n=bitmap"); fi
  done
  mono "$gen" "$PWD/$f.resx" "${args[@]}"
done
mono "$gen" $PWD/My/Resources/Resources.resx "FONDO  1A&GE =bitmap"
mono "$gen" $PWD/My/Resources/Recursos.resx aceptar16=bitmap buscar16=bitmap buscar24=bitmap cancelar16=bitmap \
  cerrar24=bitmap eliminar24=bitmap exportar16=bitmap guardar16=bitmap imprimir24=bitmap modificar24=bitmap \
  nuevo24=bitmap prohibido16=bitmap salir24=bitmap
