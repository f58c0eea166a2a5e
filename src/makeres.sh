#!/bin/sh
# Makes the Win32 resource file ($2) that holds the text file $1 as resource type 101, id 101:
# a 32-byte empty entry, then one entry header and the data (little-endian).
n=$(wc -c < "$1")
le32() { printf "\\$(printf %03o $(($1 & 255)))\\$(printf %03o $((($1 >> 8) & 255)))\\$(printf %03o $((($1 >> 16) & 255)))\\$(printf %03o $((($1 >> 24) & 255)))"; }
{
  le32 0; le32 32; printf '\377\377\000\000\377\377\000\000'; le32 0; le32 0; le32 0; le32 0
  le32 "$n"; le32 32; printf '\377\377\145\000\377\377\145\000'; le32 0; printf '\060\000\000\000'; le32 0; le32 0
  cat "$1"
} > "$2"
