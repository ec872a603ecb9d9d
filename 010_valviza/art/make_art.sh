#!/bin/bash
# Writes the blank placeholder .resx files of 010 (the original art and texts are missing): one per form whose
# Designer reads resources. Images are blank, texts empty. Uses 007's generator (007_nomina/art/MakeArt.vb).
# Run: bash make_art.sh
set -e
cd "$(dirname "$0")/../src"
gen=../../007_nomina/art/bin/MakeArt.exe
[ -f "$gen" ] || dotnet build ../../007_nomina/art/MakeArt.vbproj -nologo -v q >/dev/null
for d in *.Designer.vb *.designer.vb; do
  case $d in DS*) continue ;; esac
  grep -q 'resources.Get' "$d" || continue
  f=${d%.*.vb}
  args=()
  for n in $(grep -o 'resources.GetObject("[^"]*")' "$d" | sed 's/resources.GetObject("\(.*\)")/\1/' | sort -u); do
    if [ "$n" = '$this.BackgroundImage' ]; then continue   # the login sizes itself by it: added below
    elif [ "$n" = '$this.Icon' ]; then args+=("$n=icon")
    elif [[ $n == *.ImageStream ]]; then
      c=${n%.ImageStream}
      args+=("$n=imagelist:$(grep -c "Me\.$c\.Images\.SetKeyName(" "$d")")
    else args+=("$n=bitmap"); fi
  done
  if [ ${#args[@]} -gt 0 ]; then mono "$gen" "$PWD/$f.resx" "${args[@]}"
  else printf '%s\n' '<?xml version="1.0" encoding="utf-8"?>' '<root>' \
    '  <resheader name="resmimetype"><value>text/microsoft-resx</value></resheader>' \
    '  <resheader name="version"><value>2.0</value></resheader>' \
    '  <resheader name="reader"><value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>' \
    '  <resheader name="writer"><value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>' \
    '</root>' >"$f.resx"; fi
  # texts the Designer reads with GetString: empty
  for n in $(grep -o 'resources.GetString("[^"]*")' "$d" | sed 's/resources.GetString("\(.*\)")/\1/' | sort -u); do
    sed -i "s#</root>#  <data name=\"$n\" xml:space=\"preserve\"><value></value></data>\n</root>#" "$f.resx"
  done
done
# The login window takes the size of its background image: a blank image of the window's size (420x290).
png=$(python3 -c 'import zlib,struct,base64
w,h=420,290
c=lambda t,d:struct.pack(">I",len(d))+t+d+struct.pack(">I",zlib.crc32(t+d))
raw=b"".join(b"\0"+b"\xf0"*(w*3) for _ in range(h))
print(base64.b64encode(b"\x89PNG\r\n\x1a\n"+c(b"IHDR",struct.pack(">IIBBBBB",w,h,8,2,0,0,0))+c(b"IDAT",zlib.compress(raw,9))+c(b"IEND",b"")).decode())')
sed -i "s#</root>#  <data name=\"\$this.BackgroundImage\" type=\"System.Drawing.Bitmap, System.Drawing, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a\" mimetype=\"application/x-microsoft.net.object.bytearray.base64\"><value>$png</value></data>\n</root>#" frmInicioSesion.resx
