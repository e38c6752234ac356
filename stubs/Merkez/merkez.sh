#!/usr/bin/env bash
# Stand-in for the back office (the head-office program, which runs ONLINE against the same
# database): does its part for a till with the mariadb client, as the telnevik user on 127.0.0.1.
#   merkez.sh vardiya [folder]        opens the till's first shift: the unowned active shift row
#                                     (a_durum 'A', a_uid 0) and its id in <folder>/vardiya.dat
#                                     (default: the program's working folder)
#   merkez.sh fiyat <stock code> <price>   changes the item's sale price and records the change
#                                     in the price-change table ({tfrm}stokfd)
# TFRM sets the firm's table prefix (default tbl_001_).
set -u
cd "$(dirname "$0")/../.."
T=${TFRM:-tbl_001_}
sql() { mariadb -h 127.0.0.1 -P 3306 -u telnevik -ptelnevik telnevik -N -B -e "$1"; }
case "${1:-}" in
  vardiya)
    D=${2:-002_TelneVik/src/bin/Debug/net48}
    ID=$(sql "SELECT COALESCE(MAX(a_id), 0) + 1 FROM ${T}vardiya") || exit 1
    sql "INSERT INTO ${T}vardiya (a_id, a_eid, a_yid, a_uid, a_atarih, a_durum) VALUES ($ID, $ID, 0, 0, NOW(), 'A')" || exit 1
    mkdir -p "$D" && printf '%s\r\n' "$ID" >"$D/vardiya.dat" && echo "vardiya $ID -> $D/vardiya.dat" ;;
  fiyat)
    [[ ${3:-} =~ ^[0-9]+(\.[0-9]+)?$ ]] || { echo "usage: $0 fiyat <stock code> <price>"; exit 1; }
    K=${2//\'/\'\'}
    sql "INSERT INTO ${T}stokfd (a_id, a_sid, a_esfiyat, a_ysfiyat)
           SELECT (SELECT COALESCE(MAX(a_id), 0) + 1 FROM ${T}stokfd), a_id, a_sfiyat, $3 FROM ${T}stok WHERE a_kod = '$K';
         UPDATE ${T}stok SET a_sfiyat = $3 WHERE a_kod = '$K';
         SELECT CONCAT('stokfd ', MAX(a_id)) FROM ${T}stokfd" || exit 1 ;;
  *) echo "usage: $0 vardiya [folder] | fiyat <stock code> <price>"; exit 1 ;;
esac
