#!/usr/bin/env bash
# Stand-in for Jw_cad, the CAD program that hosts this external transformation; Jw_cad itself is
# not rebuilt. It plays the host's part for one run:
#   stubs/jw_cad.sh BATFILE X1 Y1 X2 Y2 ...   (one X Y pair for each `REM #n` line of the bat)
# It stores Jw_cad's screen colours in Mono's registry (unless JW_CAD_NO_COLORS=1, which removes
# them), writes jwc_temp.txt in the bat's folder, runs the bat's command under mono there, then
# prints 未実行 if hq is still the first line, else each record Jw_cad would draw.
set -eu
bat=$1; shift
dir=$(cd "$(dirname "$bat")" && pwd)
script=$(iconv -f CP932 -t UTF-8 "$bat" | tr -d '\r')
points=$(grep -cE '^REM #[0-9]+' <<<"$script" || true)
if [ $# -ne $((points * 2)) ]; then
  echo "usage: $0 BATFILE X1 Y1 ... ($points points)" >&2; exit 2
fi

# Screen colours as Windows colours 0x00BBGGRR: 00 background, 01-08 line colours, 09 補助色.
reg=${HOME}/.mono/registry/CurrentUser/software/jw_cad/jw_win
if [ "${JW_CAD_NO_COLORS:-0}" = 1 ]; then
  rm -rf "$reg"
else
  mkdir -p "$reg"
  colors=(16777215 0 255 32768 16711680 16711935 33023 8421376 8421504 16744703)
  { echo '<values>'
    for i in "${!colors[@]}"; do echo "<value name=\"Color0$i\" type=\"int\">${colors[$i]}</value>"; done
    echo '</values>'; } > "$reg/values.xml"
fi

{ echo hq
  echo hk 0
  echo hs 1 100 50 50 60 1 1 1 1 50 50 1 50 50 50 1
  for ((n = 1; n <= points; n++)); do echo "hp$n $1 $2"; shift 2; done
  printf 'lg1\nly4\nlc3\nlt1\n'; } > "$dir/jwc_temp.txt"

cd "$dir"
status=0
while read -r cmd; do
  if [ -n "$cmd" ]; then mono $cmd || status=$?; fi
done < <(grep -vE '^(REM|rem)( |$)' <<<"$script")

if [ "$(head -n 1 jwc_temp.txt | tr -d '\r')" = hq ]; then echo 未実行; else grep -v '^#' jwc_temp.txt; fi
exit $status
